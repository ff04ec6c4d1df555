' Holds the parameters for one request as a flat set of settable properties, with no checks or
' links between them, so any mix of values can be assigned. Callers fill in the properties they
' need and leave the rest at their defaults. The Imports makes ICommand available for the Command
' property. The only method, BuildUserDataField, returns zero without reading any property.
Imports SmartRetailTester.Interfaces

Namespace Classes
''' <summary>
''' Every member is an auto-implemented property with a public setter, so nothing here assigns Id or
''' RequestId or checks that related values agree; whoever builds the instance owns those rules.
''' </summary>
Public Class CFunctionInput
    Public Property RequestId As String
    Public Property Surcharge As Integer
    ''' <summary>
    ''' Line1 to Line4 and Align1 to Align4 start as empty strings, so reading Length on an unset
    ''' one gives 0 rather than throwing. Strings without an initializer, such as Language or
    ''' CardNumber, start as Nothing instead.
    ''' </summary>
    Public Property Line1 As String = ""
    Public Property Line2 As String = ""
    Public Property Line3 As String = ""
    Public Property Line4 As String = ""
    Public Property Align1 As String = ""
    Public Property Align2 As String = ""
    Public Property Align3 As String = ""
    Public Property Align4 As String = ""
    Public Property ServiceId As Integer
    Public Property Language As String
    Public Property Action As String
    ''' <summary>
    ''' Mti and the other CEnums-typed properties default to the enum value zero, which is used
    ''' as-is even if the enum has no member with that value.
    ''' </summary>
    Public Property Mti As CEnums.Mti
    ''' <summary>
    ''' Amount and the other Integer amounts start at 0 and hold values from -2,147,483,648 to
    ''' 2,147,483,647; nothing here rejects negative or zero values.
    ''' </summary>
    Public Property Amount As Integer
    Public Property ApiFunctionCode As CEnums.Functions
    Public Property Zdata As String
    Public Property Cashback As Integer
    Public Property StarsAmount As Integer
    Public Property AuthorizationNumber As String
    Public Property AuthorizationCodeManpik As String
    Public Property CreditTerm As CEnums.EnuCreditTerms
    Public Property CurrencyCode As CEnums.EnuCurrencyCode
    Public Property TermNo As Integer
    Public Property FileNo As Integer
    Public Property BlockNumber As Integer
    Public Property BlockSize As Integer
    Public Property CurrentRecord As Integer
    Public Property FirstPayment As Integer
    Public Property NotFirstPayment As Integer
    Public Property NoPayments As Integer
    Public Property J As CEnums.EnuJCodes
    Public Property PanEntryModeEntryMode As CEnums.Enu_PanEntryMode_EntryMode
    Public Property TransactionType As String
    Public Property XField As String
    Public Property CardNumber As String
    ''' <summary>
    ''' The four Ipay values, including IpayAmount and IpayPercent, are kept as text and start as
    ''' String.Empty, so no numeric parsing or range check happens when they are set.
    ''' </summary>
    Public Property IpayCode As String = String.Empty
    Public Property IpayAmount As String = String.Empty
    Public Property IpayNumber As String = String.Empty
    Public Property IpayPercent As String = String.Empty
    Public Property HardCodedIntin As String
    Public Property UseCaspitPerformCommandFunction As Boolean
    Public Property AutoBuildUserDataField As Boolean
    Public Property WithCaspitPaymentService As Boolean
    Public Property UsbComPortNo As String
    Public Property MsrLed As CEnums.EnuLedColor
    Public Property SmartCardReaderLed As CEnums.EnuLedColor
    Public Property TimeoutInSeconds As Integer
    Public Property ImageFullFilePath As String
    Public Property OtherFullFilePath As String
    Public Property BatchNumber As String
    Public Property Asmachta As String
    Public Property ShvaTime As String
    Public Property TokenType As CEnums.EnuTokenType
    ''' <summary>
    ''' Booleans such as AskSignature and the Check flags start at False, so any option the caller
    ''' does not set stays off.
    ''' </summary>
    Public Property AskSignature As Boolean
    Public Property UseSignatureServer As Boolean
    Public Property SendFullPanToSignatureServer As Boolean
    Public Property SignatureTimeout As Integer
    Public Property SignatureServerType As CEnums.EnuSignatureServerType
    Public Property SignatureFileType As CEnums.EnuSignatureFileType
    Public Property SelfServiceFlag As Boolean
    Public Property TransactionId As String
    Public Property SignatureType As CEnums.EnuSignatureType
    Public Property PosApplicationString As String
    Public Property PosApplicationType As Integer
    Public Property SmartSignature As Boolean
    Public Property JustRetrievePosConfiguration As Boolean
    Public Property BlockIdleSwipe As Boolean
    Public Property IdleSwipeAddress As String
    Public Property PingAddress As String
    Public Property Track2 As String
    Public Property OrdinalRecord As Integer
    Public Property SmartSwipe As Boolean
    Public Property BlockDoubleTrans As Boolean
    Public Property Id As Integer
    Public Property IndexPayment As CEnums.IndexPayment
    Public Property AccessControl As Boolean
    Public Property ShvaTimerTyper As CEnums.ShvaTimerType
    Public Property CheckShva As Boolean
    Public Property CheckSwitch As Boolean
    Public Property CheckCaspitHost As Boolean
    Public Property CheckTms As Boolean
    Public Property CheckCertServer As Boolean
    Public Property CheckReportServer As Boolean
    Public Property SubCommand As CEnums.SubCommand
    Public Property CashbackAmount As Integer
    ''' <summary>
    ''' Command defaults to Nothing, so code that calls members on it needs it to be assigned first
    ''' or it throws a NullReferenceException.
    ''' </summary>
    Public Property Command As ICommand
    Public Property DepositDate As String
    Public Property EnableFullPAN As Boolean
    Public Property IsBuildXmlOnly As Boolean
    Public Property RecordsPerRequest As Integer
    Public Property EnableTranSteps As Boolean
    Public Property MustTranSteps As Boolean
    Public Property TranStepsAddress As String
    Public Property CardInside As Boolean
    Public Property AllowCardInsideBefore As Boolean
    Public Property AllowCardInsideAfter As Boolean
    Public Property SkipDoubleTranCheck As Boolean
    ''' <summary>
    ''' AddendumSettl starts as String.Empty, unlike the neighbouring ContinueJ2 and Pan, which
    ''' start as Nothing.
    ''' </summary>
    Public Property AddendumSettl As String = String.Empty
    Public Property Pan As String
    Public Property ContinueJ2 As String
    Public Property BlockAutoSwitchBatchDelete As Boolean
    Public Property PinpadLock As Boolean
    Public Property SwitchSend As Boolean
    Public Property GetToken As Boolean

    ''' <summary>
    ''' Always returns 0 whatever the properties hold, including when AutoBuildUserDataField is
    ''' True.
    ''' </summary>
    Public Function BuildUserDataField() As Integer
        Return 0
    End Function
End Class

End Namespace
