''' <summary>
''' Stand-in for the enums of the CaspitPayment library, which is not to be had here. Each enum has
''' only the members the program's jobs use; an enum no job reads has a single zero member.
''' </summary>
Public Class CEnums

    ''' <summary>
    ''' One member per command class of the program, named as the class less its Command prefix.
    ''' </summary>
    Public Enum Functions
        ZennotraMiniDisplay = 0
        ZennotraMiniInput = 1
        ZennotraMiniGeneric = 2
        ZennotraMiniCommit = 3
        ZennotraMiniPinPadConfiguration = 4
        ZennotraMiniTransactionQuery = 5
        CheckPinPadConnection = 6
        Swipe = 7
        PaymentSyncPcl = 8
    End Enum

    Public Enum SubCommand
        None = 0
        Ping = 8
    End Enum

    Public Enum TransactionTypes
        None = 0
        Debit = 1
    End Enum

    Public Enum EnuCreditTerms
        None = 0
        Regular = 1
    End Enum

    Public Enum EnuCurrencyCode
        None = 0
        Shekel = 1
        Dollar = 2
    End Enum

    Public Enum Enu_PanEntryMode_EntryMode
        Regular = 0
        Telephone = 50
    End Enum

    Public Enum EnuJCodes
        J0 = 0
        J2 = 2
        J4 = 4
        J5 = 5
    End Enum

    Public Enum Mti
        None = 0
    End Enum

    Public Enum EnuLedColor
        None = 0
    End Enum

    Public Enum EnuTokenType
        None = 0
    End Enum

    Public Enum EnuSignatureServerType
        None = 0
    End Enum

    Public Enum EnuSignatureFileType
        None = 0
    End Enum

    Public Enum EnuSignatureType
        None = 0
    End Enum

    Public Enum IndexPayment
        None = 0
    End Enum

    Public Enum ShvaTimerType
        None = 0
    End Enum

End Class
