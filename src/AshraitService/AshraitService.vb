' Declares the message shapes a WCF client uses to exchange SOAP messages with a remote service,
' one request/response pair per operation. Each message-contract class is unwrapped, so its single
' Body member becomes the SOAP body element under the name given in its MessageBodyMember
' attribute. Each body class is a data contract whose fields become that element's children,
' emitted in ascending Order. A caller fills a body through its full constructor or field by
' field, places it in the matching request wrapper, and reads results from the response wrapper's
' Body. Option Strict Off lets callers assign mismatched types here through implicit conversions.
Option Strict Off
Option Explicit On

Imports System.Runtime.Serialization

Namespace AshraitService
    
    ''' <summary>
    ''' Holds one request's values as text. With EmitDefaultValue false on every member, any field
    ''' left Nothing is dropped from the XML rather than sent as an empty element. The DataContract
    ''' namespace applies to every child element written for this class.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class AuthCreditCardPageRequestBody
        
        ''' <summary>
        ''' MerchantNumber, UserName and Password take Order 0 to 2 in every request body in this
        ''' file. The explicit Order values, not declaration order, fix the element sequence, so a
        ''' new member's Order decides where its element lands.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MerchantNumber As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public UserName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Password As String
        
        ''' <summary>
        ''' Held as plain text and sent exactly as given, because nothing here checks the format.
        ''' For example, a date formatted with ToString("yyyyMMdd") yields eight digits.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public TransactionDate_yyyyMMdd As String
        
        ''' <summary>
        ''' Also unchecked text. A caller formatting a time with ToString("HHmm") gets four digits
        ''' in 24-hour form.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public TransactionTime_HHmm As String
        
        ''' <summary>
        ''' No padding or length check happens here, so 42 goes out as "42" unless the caller pads
        ''' it. For example, 42.ToString("D6") gives "000042".
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public UniqueTransactionNumber_SixDigits As String
        
        ''' <summary>
        ''' Amounts travel as strings. Any scale or separator the caller chooses when formatting is
        ''' sent unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Amount As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public CochavAmount As String
        
        ''' <summary>
        ''' CreditTerms sits at Order 8 here but at Order 12 in the gas request body. Order is per
        ''' class, so bodies cannot be mapped onto each other by position.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
        Public CreditTerms As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
        Public Currency As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public AuthNum As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
        Public Code As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public FirstAmount As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
        Public NonFirstAmount As String
        
        ''' <summary>
        ''' Typed as String. Under Option Strict Off an Integer assigned here converts implicitly,
        ''' so 3 becomes "3".
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=14)>  _
        Public NumOfPayment As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=15)>  _
        Public SapakMutav As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=16)>  _
        Public SapakMutavNo As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=17)>  _
        Public UniqNum As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=18)>  _
        Public ClubCode As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=19)>  _
        Public ParamJ As String
        
        ''' <summary>
        ''' Like every member here, it is omitted from the message when Nothing, so the receiver
        ''' sees no element rather than an empty one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=20)>  _
        Public AddData As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=21)>  _
        Public Eci As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=22)>  _
        Public TransactionCurrency As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=23)>  _
        Public TransactionAmount As String
        
        ''' <summary>
        ''' Last element, at Order 24. A member added after it needs Order 25 or higher to keep the
        ''' existing sequence intact.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=24)>  _
        Public MerchantURL As String
        
        ''' <summary>
        ''' Leaves every field Nothing. A body built this way and sent without assignments carries
        ''' no child elements at all.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies each argument into the like-named field, in the same sequence as the Order
        ''' values. All 25 parameters are positional Strings, so swapping two arguments compiles
        ''' silently and sends each value under the other's element.
        ''' </summary>
        Public Sub New(ByVal MerchantNumber As String, ByVal UserName As String, ByVal Password As String, ByVal TransactionDate_yyyyMMdd As String, ByVal TransactionTime_HHmm As String, ByVal UniqueTransactionNumber_SixDigits As String, ByVal Amount As String, ByVal CochavAmount As String, ByVal CreditTerms As String, ByVal Currency As String, ByVal AuthNum As String, ByVal Code As String, ByVal FirstAmount As String, ByVal NonFirstAmount As String, ByVal NumOfPayment As String, ByVal SapakMutav As String, ByVal SapakMutavNo As String, ByVal UniqNum As String, ByVal ClubCode As String, ByVal ParamJ As String, ByVal AddData As String, ByVal Eci As String, ByVal TransactionCurrency As String, ByVal TransactionAmount As String, ByVal MerchantURL As String)
            MyBase.New
            Me.MerchantNumber = MerchantNumber
            Me.UserName = UserName
            Me.Password = Password
            Me.TransactionDate_yyyyMMdd = TransactionDate_yyyyMMdd
            Me.TransactionTime_HHmm = TransactionTime_HHmm
            Me.UniqueTransactionNumber_SixDigits = UniqueTransactionNumber_SixDigits
            Me.Amount = Amount
            Me.CochavAmount = CochavAmount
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
            Me.TransactionCurrency = TransactionCurrency
            Me.TransactionAmount = TransactionAmount
            Me.MerchantURL = MerchantURL
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped message contract: with IsWrapped false, Body is written directly as the SOAP body
    ''' child. It is named by its MessageBodyMember Name rather than by the body class name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AuthCreditCardPageResponse
        
        ''' <summary>
        ''' The Name and Namespace here must match the reply's body element for the reply to bind to
        ''' this member.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AuthCreditCardPageResponse", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As AuthCreditCardPageResponseBody
        
        ''' <summary>
        ''' Leaves Body Nothing until it is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the reference given. Because the body is a class, later changes to that same
        ''' object show up through this message.
        ''' </summary>
        Public Sub New(ByVal Body As AuthCreditCardPageResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' The Integer result has no EmitDefaultValue setting, so it is always written, even when 0.
    ''' Integers cannot be Nothing, so a reply lacking that element leaves it 0, which cannot be
    ''' told apart from a returned 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class AuthCreditCardPageResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public AuthCreditCardPageResult As Integer
        
        ''' <summary>
        ''' String output, Nothing when the reply carries no such element. Check it before use.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public DealId As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns both outputs as given; useful for building a reply value in tests without the
        ''' serializer.
        ''' </summary>
        Public Sub New(ByVal AuthCreditCardPageResult As Integer, ByVal DealId As String)
            MyBase.New
            Me.AuthCreditCardPageResult = AuthCreditCardPageResult
            Me.DealId = DealId
        End Sub
    End Class
    
    ''' <summary>
    ''' Request wrapper whose body element is named AuthCreditCardGas. A caller builds an
    ''' AuthCreditCardGasRequestBody and passes it to the constructor below.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AuthCreditCardGasRequest
        
        ''' <summary>
        ''' Nothing here means the body element is absent from the outgoing SOAP body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AuthCreditCardGas", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As AuthCreditCardGasRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the given body reference, so edits to that object before sending are reflected in
        ''' the message.
        ''' </summary>
        Public Sub New(ByVal Body As AuthCreditCardGasRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries 31 String members at Order 0 through 30. As in the other request bodies, any member
    ''' left Nothing is omitted, so optional values are expressed by not setting them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class AuthCreditCardGasRequestBody
        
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
        ''' Track2 and CardNum are separate optional members. Nothing here requires one or the
        ''' other, and any left Nothing is simply omitted.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Track2 As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public CardNum As String
        
        ''' <summary>
        ''' Unchecked text, sent exactly as the caller formats it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
        Public ExpDate_YYMM As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
        Public Amount As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public CochavAmount As String
        
        ''' <summary>
        ''' TransactionType appears only in this body. Its Order 11 pushes CreditTerms, Currency and
        ''' the later members to higher positions than in the page request body.
        ''' </summary>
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
        ''' These members are plain strings with no numeric parsing here. Quantities are formatted
        ''' by the caller and sent unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=16)>  _
        Public GasolinType As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=17)>  _
        Public GasolinLiter As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=18)>  _
        Public OilLiter As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=19)>  _
        Public OilAmount As String
        
        ''' <summary>
        ''' Unchecked text like its neighbours; an unset value produces no element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=20)>  _
        Public Speedometer As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=21)>  _
        Public CarNo As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=22)>  _
        Public UniqNum As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=23)>  _
        Public ClubCode As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=24)>  _
        Public ParamJ As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=25)>  _
        Public AddData As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=26)>  _
        Public Eci As String
        
        ''' <summary>
        ''' Cvv2, Id, CavvUcaf and Last4Digits follow Eci at Order 27 to 30. Any of them left
        ''' Nothing is left out of the message.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=27)>  _
        Public Cvv2 As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=28)>  _
        Public Id As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=29)>  _
        Public CavvUcaf As String
        
        ''' <summary>
        ''' Final member at Order 30.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=30)>  _
        Public Last4Digits As String
        
        ''' <summary>
        ''' Leaves all 31 fields Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns 31 positional String arguments in Order sequence. Because every parameter is a
        ''' String, a misplaced argument compiles and is sent under the wrong element; naming
        ''' arguments at the call site avoids that.
        ''' </summary>
        Public Sub New(ByVal MerchantNumber As String, ByVal UserName As String, ByVal Password As String, ByVal TransactionDate_yyyyMMdd As String, ByVal TransactionTime_HHmm As String, ByVal UniqueTransactionNumber_SixDigits As String, ByVal Track2 As String, ByVal CardNum As String, ByVal ExpDate_YYMM As String, ByVal Amount As String, ByVal CochavAmount As String, ByVal TransactionType As String, ByVal CreditTerms As String, ByVal Currency As String, ByVal AuthNum As String, ByVal Code As String, ByVal GasolinType As String, ByVal GasolinLiter As String, ByVal OilLiter As String, ByVal OilAmount As String, ByVal Speedometer As String, ByVal CarNo As String, ByVal UniqNum As String, ByVal ClubCode As String, ByVal ParamJ As String, ByVal AddData As String, ByVal Eci As String, ByVal Cvv2 As String, ByVal Id As String, ByVal CavvUcaf As String, ByVal Last4Digits As String)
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
            Me.GasolinType = GasolinType
            Me.GasolinLiter = GasolinLiter
            Me.OilLiter = OilLiter
            Me.OilAmount = OilAmount
            Me.Speedometer = Speedometer
            Me.CarNo = CarNo
            Me.UniqNum = UniqNum
            Me.ClubCode = ClubCode
            Me.ParamJ = ParamJ
            Me.AddData = AddData
            Me.Eci = Eci
            Me.Cvv2 = Cvv2
            Me.Id = Id
            Me.CavvUcaf = CavvUcaf
            Me.Last4Digits = Last4Digits
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped reply wrapper. Its Body binds only to a body element named
    ''' AuthCreditCardGasResponse in the given namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AuthCreditCardGasResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AuthCreditCardGasResponse", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As AuthCreditCardGasResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the reference to the body passed in.
        ''' </summary>
        Public Sub New(ByVal Body As AuthCreditCardGasResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' The Integer result is always written and defaults to 0 when absent. The two record strings
    ''' are omitted when Nothing and read back as Nothing when missing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class AuthCreditCardGasResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public AuthCreditCardGasResult As Integer
        
        ''' <summary>
        ''' Returned as one opaque string. Nothing here splits or parses it, so any field extraction
        ''' falls to the caller.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public TransactionRecord As String
        
        ''' <summary>
        ''' Also an opaque string; check for Nothing before use.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public ResultRecord As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the result code and both records in the same order as their Order values.
        ''' </summary>
        Public Sub New(ByVal AuthCreditCardGasResult As Integer, ByVal TransactionRecord As String, ByVal ResultRecord As String)
            MyBase.New
            Me.AuthCreditCardGasResult = AuthCreditCardGasResult
            Me.TransactionRecord = TransactionRecord
            Me.ResultRecord = ResultRecord
        End Sub
    End Class
    
    ''' <summary>
    ''' Request wrapper whose body element is named ChangePassword.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ChangePasswordRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ChangePassword", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As ChangePasswordRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ChangePasswordRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Four String members. The first three are the same credential triple every request body
    ''' carries, plus NewPassword at Order 3.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class ChangePasswordRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MerchantNumber As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public UserName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Password As String
        
        ''' <summary>
        ''' Omitted when Nothing, like every other member of this body.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public NewPassword As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Password precedes NewPassword both in argument position and in Order (2 then 3). Since
        ''' both are Strings, swapping them at a call site still compiles.
        ''' </summary>
        Public Sub New(ByVal MerchantNumber As String, ByVal UserName As String, ByVal Password As String, ByVal NewPassword As String)
            MyBase.New
            Me.MerchantNumber = MerchantNumber
            Me.UserName = UserName
            Me.Password = Password
            Me.NewPassword = NewPassword
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply wrapper for ChangePassword; Body binds only to the ChangePasswordResponse element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ChangePasswordResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ChangePasswordResponse", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As ChangePasswordResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ChangePasswordResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply carries only an Integer. It is always serialized and reads as 0 when the reply
    ''' omits it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class ChangePasswordResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public ChangePasswordResult As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the single result value.
        ''' </summary>
        Public Sub New(ByVal ChangePasswordResult As Integer)
            MyBase.New
            Me.ChangePasswordResult = ChangePasswordResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Request wrapper whose body element is named GetParam.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetParamRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetParam", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As GetParamRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As GetParamRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries only the three credential members, so a GetParam body differs from the others only
    ''' in lacking operation-specific fields.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class GetParamRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MerchantNumber As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public UserName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Password As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns the credentials in Order sequence 0 to 2.
        ''' </summary>
        Public Sub New(ByVal MerchantNumber As String, ByVal UserName As String, ByVal Password As String)
            MyBase.New
            Me.MerchantNumber = MerchantNumber
            Me.UserName = UserName
            Me.Password = Password
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply wrapper binding to the GetParamResponse element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetParamResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetParamResponse", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As GetParamResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As GetParamResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' The only output is one Integer. No other data comes back through this type, so a missing
    ''' element and a returned 0 both read as 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class GetParamResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public GetParamResult As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetParamResult As Integer)
            MyBase.New
            Me.GetParamResult = GetParamResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Request wrapper whose body element is named GetDepositInformation.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetDepositInformationRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetDepositInformation", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As GetDepositInformationRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As GetDepositInformationRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Mixes String members, omitted when Nothing, with one Integer member that is always sent.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class GetDepositInformationRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MerchantNumber As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public UserName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Password As String
        
        ''' <summary>
        ''' Unchecked text, sent as given, like the transaction dates in the card bodies.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public TransmitDate_yyyyMMdd As String
        
        ''' <summary>
        ''' Integer with no EmitDefaultValue setting, so it is always written. Left unset, it goes
        ''' out as 0 rather than being omitted.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public SequenceNumberOfDepositForDate As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The last parameter is an Integer, so passing a String there relies on Option Strict Off
        ''' conversion. For example, "2" becomes 2, while a non-numeric string throws at run time.
        ''' </summary>
        Public Sub New(ByVal MerchantNumber As String, ByVal UserName As String, ByVal Password As String, ByVal TransmitDate_yyyyMMdd As String, ByVal SequenceNumberOfDepositForDate As Integer)
            MyBase.New
            Me.MerchantNumber = MerchantNumber
            Me.UserName = UserName
            Me.Password = Password
            Me.TransmitDate_yyyyMMdd = TransmitDate_yyyyMMdd
            Me.SequenceNumberOfDepositForDate = SequenceNumberOfDepositForDate
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply wrapper binding to the GetDepositInformationResponse element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetDepositInformationResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetDepositInformationResponse", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As GetDepositInformationResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As GetDepositInformationResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Every member is an Integer and always serialized. Any element missing from the reply reads
    ''' as 0, and a reply value beyond the Integer range of 2,147,483,647 fails deserialization.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class GetDepositInformationResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public GetDepositInformationResult As Integer
        
        ''' <summary>
        ''' Same name and type as the request member, so a value read here can be assigned straight
        ''' into a later GetDepositInformationRequestBody.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public SequenceNumberOfDepositForDate As Integer
        
        ''' <summary>
        ''' Integer here, but String in GetDepositMoreInformationRequestBody. Passing it on needs a
        ''' conversion, which is implicit under Option Strict Off: 123 becomes "123", with no
        ''' padding added.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public ReferenceNumber As Integer
        
        ''' <summary>
        ''' TotalDebit, TotalCredit and TotalNumber are whole Integers. Any scaling or sign
        ''' convention is not applied here and is left to the caller.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public TotalDebit As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public TotalCredit As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public TotalNumber As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns the six Integer outputs in Order sequence 0 to 5.
        ''' </summary>
        Public Sub New(ByVal GetDepositInformationResult As Integer, ByVal SequenceNumberOfDepositForDate As Integer, ByVal ReferenceNumber As Integer, ByVal TotalDebit As Integer, ByVal TotalCredit As Integer, ByVal TotalNumber As Integer)
            MyBase.New
            Me.GetDepositInformationResult = GetDepositInformationResult
            Me.SequenceNumberOfDepositForDate = SequenceNumberOfDepositForDate
            Me.ReferenceNumber = ReferenceNumber
            Me.TotalDebit = TotalDebit
            Me.TotalCredit = TotalCredit
            Me.TotalNumber = TotalNumber
        End Sub
    End Class
    
    ''' <summary>
    ''' Request wrapper whose body element is named GetDepositMoreInformation.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetDepositMoreInformationRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetDepositMoreInformation", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As GetDepositMoreInformationRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As GetDepositMoreInformationRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Credential triple plus a transmit date and a reference number, all Strings omitted when
    ''' Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class GetDepositMoreInformationRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MerchantNumber As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public UserName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Password As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public TransmitDate_yyyyMMdd As String
        
        ''' <summary>
        ''' String-typed, so it is sent as given. A value taken from the Integer ReferenceNumber of
        ''' the deposit information reply arrives here in its plain decimal form.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public ReferenceNumber As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Five positional String arguments assigned in Order sequence. TransmitDate_yyyyMMdd and
        ''' ReferenceNumber are adjacent Strings that can be swapped without a compile error.
        ''' </summary>
        Public Sub New(ByVal MerchantNumber As String, ByVal UserName As String, ByVal Password As String, ByVal TransmitDate_yyyyMMdd As String, ByVal ReferenceNumber As String)
            MyBase.New
            Me.MerchantNumber = MerchantNumber
            Me.UserName = UserName
            Me.Password = Password
            Me.TransmitDate_yyyyMMdd = TransmitDate_yyyyMMdd
            Me.ReferenceNumber = ReferenceNumber
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply wrapper binding to the GetDepositMoreInformationResponse element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetDepositMoreInformationResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetDepositMoreInformationResponse", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As GetDepositMoreInformationResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As GetDepositMoreInformationResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' An always-written Integer result followed by one optional String.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class GetDepositMoreInformationResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public GetDepositMoreInformationResult As Integer
        
        ''' <summary>
        ''' A single opaque string. Nothing here parses it, and it is Nothing when the reply omits
        ''' it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public TotalTransDeals As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the result code and the string output as given.
        ''' </summary>
        Public Sub New(ByVal GetDepositMoreInformationResult As Integer, ByVal TotalTransDeals As String)
            MyBase.New
            Me.GetDepositMoreInformationResult = GetDepositMoreInformationResult
            Me.TotalTransDeals = TotalTransDeals
        End Sub
    End Class
    
End Namespace
