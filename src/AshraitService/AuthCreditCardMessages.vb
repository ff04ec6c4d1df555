' Defines the SOAP messages a client uses to call a card authorization web service: a basic card
' authorization, a full one, an extended full one, a lookup of an earlier result by deal ID, and
' the request message of a page authorization. Each operation has a request message class and a
' response message class. Each of these holds a single Body field and is matched with a body class
' whose public fields the data contract serializer writes as XML elements in the service's
' namespace. A caller fills a body, wraps it in the matching request message and sends it. The
' reply is read back into a response body that holds an integer result code and string records.
' Every value except the result codes is a String, so the caller formats dates, amounts and card
' data.
Option Strict On
Option Explicit On


Namespace AshraitService
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class AuthCreditCardRequest
        
        ''' <summary>
        ''' IsWrapped is false on this message contract, so no wrapper element is written for the
        ''' message itself. This one body member becomes the SOAP body's child element, named
        ''' AuthCreditCard in the service namespace. The service matches the request to its
        ''' operation by that name and namespace, so editing either breaks the call. Order 0 only
        ''' matters if a second body member is ever added.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AuthCreditCard", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.AuthCreditCardRequestBody
        
        ''' <summary>
        ''' Leaves Body as Nothing, so a message built this way carries no operation data until Body
        ''' is assigned.
        ''' </summary>
        Public Sub New()
            ' MyBase.New runs Object's constructor. The DebuggerStepThrough attribute on the class
            ' makes the debugger step over this code, and EditorBrowsable Advanced can hide the
            ' type from IntelliSense lists. Because the class is Partial, members can be added in
            ' another file without editing this one.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps a body that is already filled. Body is a class, so the reference is stored as
        ''' given, and later changes to that body object still show up in this message.
        ''' </summary>
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.AuthCreditCardRequestBody)
            MyBase.New
            ' Me. is required because the parameter has the same name as the field. Without it,
            ' the assignment would write the parameter back to itself and leave the field Nothing.
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class AuthCreditCardRequestBody
        
        ''' <summary>
        ''' The serializer writes data members in ascending Order, so the numbers 0 to 17 fix the
        ''' element sequence the service receives. EmitDefaultValue false drops any field left as
        ''' Nothing from the XML, instead of writing an empty nil element, so unset optional fields
        ''' do not appear at all.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MerchantNumber As String
        
        ''' <summary>
        ''' UserName and Password travel inside every request body, next to the transaction data.
        ''' Each request body in this file opens with MerchantNumber, UserName and Password at Order
        ''' 0, 1 and 2.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public UserName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Password As String
        
        ''' <summary>
        ''' Held as a String. The suffix names a layout, but nothing here checks or formats the
        ''' value, so the caller must supply text in the form the service accepts.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public TransactionDate_yyyyMMdd As String
        
        ''' <summary>
        ''' Same rule as the date: plain text. Nothing here enforces the layout named by the suffix.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public TransactionTime_HHmm As String
        
        ''' <summary>
        ''' Carried as text, so the length named by the suffix is not enforced. A shorter or longer
        ''' value is sent exactly as given.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public UniqueTransactionNumber_SixDigits As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public CardNum As String
        
        ''' <summary>
        ''' The expiry value is sent as given, with no parsing into a date. The caller must supply
        ''' it in the layout named by the suffix.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public ExpDate_YYMM As String
        
        ''' <summary>
        ''' Amount is a String, so no numeric conversion happens here. Separators and leading zeros
        ''' reach the service unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
        Public Amount As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
        Public TransactionType As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public Currency As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
        Public Cvv2 As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public Eci As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
        Public CavvUcaf As String
        
        ''' <summary>
        ''' Kept separate from Currency and Amount at Order 10 and 8. The two pairs are independent
        ''' fields, and nothing here keeps them consistent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=14)>  _
        Public TransactionCurrency As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=15)>  _
        Public TransactionAmount As String
        
        ''' <summary>
        ''' ProviderFlag and ProviderNumber appear only in this basic request body. The Full and
        ''' FullEx bodies have no such members, so code that moves between operations cannot carry
        ''' these values across.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=16)>  _
        Public ProviderFlag As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=17)>  _
        Public ProviderNumber As String
        
        ''' <summary>
        ''' Leaves every field Nothing. Because of EmitDefaultValue false, a body built this way and
        ''' then filled field by field sends only the fields that were set.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Each parameter maps to the field of the same name, in Order sequence. All eighteen are
        ''' String, so swapping two arguments still compiles and quietly sends values in the wrong
        ''' elements. Named arguments make the mapping visible at the call site. Passing Nothing for
        ''' a parameter leaves that element out of the XML.
        ''' </summary>
        Public Sub New(ByVal MerchantNumber As String, ByVal UserName As String, ByVal Password As String, ByVal TransactionDate_yyyyMMdd As String, ByVal TransactionTime_HHmm As String, ByVal UniqueTransactionNumber_SixDigits As String, ByVal CardNum As String, ByVal ExpDate_YYMM As String, ByVal Amount As String, ByVal TransactionType As String, ByVal Currency As String, ByVal Cvv2 As String, ByVal Eci As String, ByVal CavvUcaf As String, ByVal TransactionCurrency As String, ByVal TransactionAmount As String, ByVal ProviderFlag As String, ByVal ProviderNumber As String)
            MyBase.New
            ' Me. picks the field over the parameter of the same name. The same holds for every
            ' assignment below.
            Me.MerchantNumber = MerchantNumber
            Me.UserName = UserName
            Me.Password = Password
            Me.TransactionDate_yyyyMMdd = TransactionDate_yyyyMMdd
            Me.TransactionTime_HHmm = TransactionTime_HHmm
            Me.UniqueTransactionNumber_SixDigits = UniqueTransactionNumber_SixDigits
            Me.CardNum = CardNum
            Me.ExpDate_YYMM = ExpDate_YYMM
            Me.Amount = Amount
            Me.TransactionType = TransactionType
            Me.Currency = Currency
            Me.Cvv2 = Cvv2
            Me.Eci = Eci
            Me.CavvUcaf = CavvUcaf
            Me.TransactionCurrency = TransactionCurrency
            Me.TransactionAmount = TransactionAmount
            Me.ProviderFlag = ProviderFlag
            Me.ProviderNumber = ProviderNumber
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class AuthCreditCardResponse
        
        ''' <summary>
        ''' Binds the reply's SOAP body child element by the name AuthCreditCardResponse in the
        ''' service namespace. This is the unwrapped pattern used for requests, applied to the
        ''' reply.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AuthCreditCardResponse", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.AuthCreditCardResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.AuthCreditCardResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class AuthCreditCardResponseBody
        
        ''' <summary>
        ''' This member lacks EmitDefaultValue false, so it is always written, even when zero. As an
        ''' Integer it cannot be Nothing. If the element is missing when a reply is read, the field
        ''' keeps its default of 0, which cannot be told apart from a returned 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public AuthCreditCardResult As Integer
        
        ''' <summary>
        ''' The record comes back as a single string. Any inner layout must be parsed by the caller,
        ''' and a record the service leaves out stays Nothing, so check for Nothing before parsing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public TransactionRecord As String
        
        ''' <summary>
        ''' The record follows the same rule as TransactionRecord: plain text, and Nothing when the
        ''' element is absent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public ResultRecord As String
        
        ''' <summary>
        ''' The data contract serializer fills this class without calling either constructor. Code
        ''' placed in a constructor therefore does not run for bodies read from a reply.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets all three members in one call, which lets a response body be built directly in
        ''' code. Reading a reply does not go through this constructor.
        ''' </summary>
        Public Sub New(ByVal AuthCreditCardResult As Integer, ByVal TransactionRecord As String, ByVal ResultRecord As String)
            MyBase.New
            Me.AuthCreditCardResult = AuthCreditCardResult
            Me.TransactionRecord = TransactionRecord
            Me.ResultRecord = ResultRecord
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class AuthCreditCardFullRequest
        
        ''' <summary>
        ''' Same unwrapped pattern as the basic request. Here the body element is named
        ''' AuthCreditCardFull.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AuthCreditCardFull", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.AuthCreditCardFullRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.AuthCreditCardFullRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class AuthCreditCardFullRequestBody
        
        ''' <summary>
        ''' This body opens with the same three credential members as the basic body, then places
        ''' Track2 at Order 6 before CardNum. That shifts every later shared member one position
        ''' compared with the basic body: CardNum is 7 here and 6 there. Shared names do not share
        ''' Order numbers across bodies.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MerchantNumber As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public UserName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Password As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public TransactionDate_yyyyMMdd As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public TransactionTime_HHmm As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public UniqueTransactionNumber_SixDigits As String
        
        ''' <summary>
        ''' Sits beside CardNum and ExpDate_YYMM. Nothing here requires one set or the other, so the
        ''' caller decides which to fill. Unused fields stay Nothing and are left out.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Track2 As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public CardNum As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
        Public ExpDate_YYMM As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
        Public Amount As String
        
        ''' <summary>
        ''' Kept apart from Amount. Both are plain strings, and nothing checks one against the
        ''' other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public CochavAmount As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
        Public TransactionType As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public CreditTerms As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
        Public Currency As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=14)>  _
        Public AuthNum As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=15)>  _
        Public Code As String
        
        ''' <summary>
        ''' FirstAmount, NonFirstAmount and NumOfPayment are three independent strings. Nothing here
        ''' derives one from the others, so keeping them consistent falls to the caller.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=16)>  _
        Public FirstAmount As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=17)>  _
        Public NonFirstAmount As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=18)>  _
        Public NumOfPayment As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=19)>  _
        Public SapakMutav As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=20)>  _
        Public SapakMutavNo As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=21)>  _
        Public UniqNum As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=22)>  _
        Public ClubCode As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=23)>  _
        Public ParamJ As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=24)>  _
        Public AddData As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=25)>  _
        Public Eci As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=26)>  _
        Public Cvv2 As String
        
        ''' <summary>
        ''' Id is a request field sent to the service, not an identity for this object. It is
        ''' serialized like every other member.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=27)>  _
        Public Id As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=28)>  _
        Public CavvUcaf As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=29)>  _
        Public Last4Digits As String
        
        ''' <summary>
        ''' The last two members, at Order 30 and 31. Any member added after them needs a higher
        ''' Order so that it does not move these elements.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=30)>  _
        Public TransactionCurrency As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=31)>  _
        Public TransactionAmount As String
        
        ''' <summary>
        ''' With every field Nothing, a body filled from this constructor sends only the members
        ''' that were assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The thirty-two parameters follow Order 0 to 31. The signature matches the FullEx body's
        ''' constructor exactly, so a call written for one compiles against the other by changing
        ''' only the type name. With this many adjacent String parameters, one misplaced argument
        ''' shifts values into the wrong elements without any compile error.
        ''' </summary>
        Public Sub New(ByVal MerchantNumber As String, ByVal UserName As String, ByVal Password As String, ByVal TransactionDate_yyyyMMdd As String, ByVal TransactionTime_HHmm As String, ByVal UniqueTransactionNumber_SixDigits As String, ByVal Track2 As String, ByVal CardNum As String, ByVal ExpDate_YYMM As String, ByVal Amount As String, ByVal CochavAmount As String, ByVal TransactionType As String, ByVal CreditTerms As String, ByVal Currency As String, ByVal AuthNum As String, ByVal Code As String, ByVal FirstAmount As String, ByVal NonFirstAmount As String, ByVal NumOfPayment As String, ByVal SapakMutav As String, ByVal SapakMutavNo As String, ByVal UniqNum As String, ByVal ClubCode As String, ByVal ParamJ As String, ByVal AddData As String, ByVal Eci As String, ByVal Cvv2 As String, ByVal Id As String, ByVal CavvUcaf As String, ByVal Last4Digits As String, ByVal TransactionCurrency As String, ByVal TransactionAmount As String)
            MyBase.New
            Me.MerchantNumber = MerchantNumber
            Me.UserName = UserName
            Me.Password = Password
            Me.TransactionDate_yyyyMMdd = TransactionDate_yyyyMMdd
            Me.TransactionTime_HHmm = TransactionTime_HHmm
            Me.UniqueTransactionNumber_SixDigits = UniqueTransactionNumber_SixDigits
            Me.Track2 = Track2
            Me.CardNum = CardNum
            Me.ExpDate_YYMM = ExpDate_YYMM
            Me.Amount = Amount
            Me.CochavAmount = CochavAmount
            Me.TransactionType = TransactionType
            Me.CreditTerms = CreditTerms
            Me.Currency = Currency
            Me.AuthNum = AuthNum
            Me.Code = Code
            Me.FirstAmount = FirstAmount
            Me.NonFirstAmount = NonFirstAmount
            Me.NumOfPayment = NumOfPayment
            Me.SapakMutav = SapakMutav
            Me.SapakMutavNo = SapakMutavNo
            Me.UniqNum = UniqNum
            Me.ClubCode = ClubCode
            Me.ParamJ = ParamJ
            Me.AddData = AddData
            Me.Eci = Eci
            Me.Cvv2 = Cvv2
            Me.Id = Id
            Me.CavvUcaf = CavvUcaf
            Me.Last4Digits = Last4Digits
            Me.TransactionCurrency = TransactionCurrency
            Me.TransactionAmount = TransactionAmount
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class AuthCreditCardFullResponse
        
        ''' <summary>
        ''' Reads the reply's AuthCreditCardFullResponse element into Body. It has the same shape as
        ''' the basic response message.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AuthCreditCardFullResponse", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.AuthCreditCardFullResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.AuthCreditCardFullResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class AuthCreditCardFullResponseBody
        
        ''' <summary>
        ''' This result code is always written and defaults to 0 when absent, exactly as in the
        ''' basic response.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public AuthCreditCardFullResult As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public TransactionRecord As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public ResultRecord As String
        
        ''' <summary>
        ''' The serializer bypasses this constructor when it reads a reply.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal AuthCreditCardFullResult As Integer, ByVal TransactionRecord As String, ByVal ResultRecord As String)
            MyBase.New
            Me.AuthCreditCardFullResult = AuthCreditCardFullResult
            Me.TransactionRecord = TransactionRecord
            Me.ResultRecord = ResultRecord
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class AuthCreditCardFullExRequest
        
        ''' <summary>
        ''' Same unwrapped pattern. Here the body element is named AuthCreditCardFullEx.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AuthCreditCardFullEx", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.AuthCreditCardFullExRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.AuthCreditCardFullExRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class AuthCreditCardFullExRequestBody
        
        ''' <summary>
        ''' Member for member this matches AuthCreditCardFullRequestBody, with the same names and
        ''' Order numbers 0 to 31. The two classes are separate types, so a field added to one is
        ''' not added to the other, and the bodies stop being interchangeable.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MerchantNumber As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public UserName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Password As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public TransactionDate_yyyyMMdd As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public TransactionTime_HHmm As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public UniqueTransactionNumber_SixDigits As String
        
        ''' <summary>
        ''' Track2 at Order 6 precedes CardNum, as in the Full body. The same offset applies against
        ''' the basic body.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Track2 As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public CardNum As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
        Public ExpDate_YYMM As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
        Public Amount As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public CochavAmount As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
        Public TransactionType As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public CreditTerms As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
        Public Currency As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=14)>  _
        Public AuthNum As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=15)>  _
        Public Code As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=16)>  _
        Public FirstAmount As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=17)>  _
        Public NonFirstAmount As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=18)>  _
        Public NumOfPayment As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=19)>  _
        Public SapakMutav As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=20)>  _
        Public SapakMutavNo As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=21)>  _
        Public UniqNum As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=22)>  _
        Public ClubCode As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=23)>  _
        Public ParamJ As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=24)>  _
        Public AddData As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=25)>  _
        Public Eci As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=26)>  _
        Public Cvv2 As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=27)>  _
        Public Id As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=28)>  _
        Public CavvUcaf As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=29)>  _
        Public Last4Digits As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=30)>  _
        Public TransactionCurrency As String
        
        ''' <summary>
        ''' The final member at Order 31, the same position it holds in the Full body.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=31)>  _
        Public TransactionAmount As String
        
        ''' <summary>
        ''' Fields start as Nothing, so only the assigned members are sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Parameters run in Order sequence, identical to the Full body's constructor. The same
        ''' risk of silently swapped String arguments applies.
        ''' </summary>
        Public Sub New(ByVal MerchantNumber As String, ByVal UserName As String, ByVal Password As String, ByVal TransactionDate_yyyyMMdd As String, ByVal TransactionTime_HHmm As String, ByVal UniqueTransactionNumber_SixDigits As String, ByVal Track2 As String, ByVal CardNum As String, ByVal ExpDate_YYMM As String, ByVal Amount As String, ByVal CochavAmount As String, ByVal TransactionType As String, ByVal CreditTerms As String, ByVal Currency As String, ByVal AuthNum As String, ByVal Code As String, ByVal FirstAmount As String, ByVal NonFirstAmount As String, ByVal NumOfPayment As String, ByVal SapakMutav As String, ByVal SapakMutavNo As String, ByVal UniqNum As String, ByVal ClubCode As String, ByVal ParamJ As String, ByVal AddData As String, ByVal Eci As String, ByVal Cvv2 As String, ByVal Id As String, ByVal CavvUcaf As String, ByVal Last4Digits As String, ByVal TransactionCurrency As String, ByVal TransactionAmount As String)
            MyBase.New
            Me.MerchantNumber = MerchantNumber
            Me.UserName = UserName
            Me.Password = Password
            Me.TransactionDate_yyyyMMdd = TransactionDate_yyyyMMdd
            Me.TransactionTime_HHmm = TransactionTime_HHmm
            Me.UniqueTransactionNumber_SixDigits = UniqueTransactionNumber_SixDigits
            Me.Track2 = Track2
            Me.CardNum = CardNum
            Me.ExpDate_YYMM = ExpDate_YYMM
            Me.Amount = Amount
            Me.CochavAmount = CochavAmount
            Me.TransactionType = TransactionType
            Me.CreditTerms = CreditTerms
            Me.Currency = Currency
            Me.AuthNum = AuthNum
            Me.Code = Code
            Me.FirstAmount = FirstAmount
            Me.NonFirstAmount = NonFirstAmount
            Me.NumOfPayment = NumOfPayment
            Me.SapakMutav = SapakMutav
            Me.SapakMutavNo = SapakMutavNo
            Me.UniqNum = UniqNum
            Me.ClubCode = ClubCode
            Me.ParamJ = ParamJ
            Me.AddData = AddData
            Me.Eci = Eci
            Me.Cvv2 = Cvv2
            Me.Id = Id
            Me.CavvUcaf = CavvUcaf
            Me.Last4Digits = Last4Digits
            Me.TransactionCurrency = TransactionCurrency
            Me.TransactionAmount = TransactionAmount
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class AuthCreditCardFullExResponse
        
        ''' <summary>
        ''' Reads the reply's AuthCreditCardFullExResponse element into Body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AuthCreditCardFullExResponse", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.AuthCreditCardFullExResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.AuthCreditCardFullExResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class AuthCreditCardFullExResponseBody
        
        ''' <summary>
        ''' The result code is always emitted and reads as 0 when missing, like the other result
        ''' codes.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public AuthCreditCardFullExResult As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public TransactionRecord As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public ResultRecord As String
        
        ''' <summary>
        ''' Only the FullEx response has a fourth member, at Order 3. The other responses end at
        ''' ResultRecord, so code that needs this value has to call the FullEx operation and read
        ''' this type. The value stays Nothing when the reply leaves it out.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public sExtraData As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets all four members in one call. Reading a reply does not use this constructor.
        ''' </summary>
        Public Sub New(ByVal AuthCreditCardFullExResult As Integer, ByVal TransactionRecord As String, ByVal ResultRecord As String, ByVal sExtraData As String)
            MyBase.New
            Me.AuthCreditCardFullExResult = AuthCreditCardFullExResult
            Me.TransactionRecord = TransactionRecord
            Me.ResultRecord = ResultRecord
            Me.sExtraData = sExtraData
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class GetResultDataByIDRequest
        
        ''' <summary>
        ''' The body element is named GetResultDataByID in the service namespace, using the same
        ''' unwrapped pattern as the authorization requests.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetResultDataByID", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.GetResultDataByIDRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.GetResultDataByIDRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class GetResultDataByIDRequestBody
        
        ''' <summary>
        ''' Only four members, at Order 0 to 3: the shared credential opening followed by DealId.
        ''' None of the card or amount fields are sent with this request.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MerchantNumber As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public UserName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Password As String
        
        ''' <summary>
        ''' A plain String with no format enforced here. If it is left as Nothing, it is omitted
        ''' from the request entirely.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public DealId As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The four parameters map in Order sequence onto the fields.
        ''' </summary>
        Public Sub New(ByVal MerchantNumber As String, ByVal UserName As String, ByVal Password As String, ByVal DealId As String)
            MyBase.New
            Me.MerchantNumber = MerchantNumber
            Me.UserName = UserName
            Me.Password = Password
            Me.DealId = DealId
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class GetResultDataByIDResponse
        
        ''' <summary>
        ''' Reads the reply's GetResultDataByIDResponse element into Body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetResultDataByIDResponse", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.GetResultDataByIDResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.GetResultDataByIDResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class GetResultDataByIDResponseBody
        
        ''' <summary>
        ''' The result code is always written, and a missing element reads as 0, the same as in the
        ''' authorization responses.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public GetResultDataByIDResult As Integer
        
        ''' <summary>
        ''' The record members have the same names and Order positions as in the authorization
        ''' responses. A missing record stays Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public TransactionRecord As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public ResultRecord As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets all three members in one call. Reading a reply does not go through this
        ''' constructor.
        ''' </summary>
        Public Sub New(ByVal GetResultDataByIDResult As Integer, ByVal TransactionRecord As String, ByVal ResultRecord As String)
            MyBase.New
            Me.GetResultDataByIDResult = GetResultDataByIDResult
            Me.TransactionRecord = TransactionRecord
            Me.ResultRecord = ResultRecord
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class AuthCreditCardPageRequest
        
        ''' <summary>
        ''' The body element is named AuthCreditCardPage in the service namespace, following the
        ''' unwrapped pattern of the other request messages.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AuthCreditCardPage", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.AuthCreditCardPageRequestBody
        
        ''' <summary>
        ''' Body starts as Nothing and must be assigned before the message carries any request data.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the reference to the given body. Later changes to that body object remain visible
        ''' through this message.
        ''' </summary>
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.AuthCreditCardPageRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
End Namespace
