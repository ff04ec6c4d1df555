' Holds the fields of one payment request and turns them into the tagged INT_IN string. Each tag
' is a letter followed by its value, and each optional tag yields an empty string when its field
' is unset. BuildINT_IN and BuildINT_INWithTrack2 join the tags in a fixed order and differ only
' in the first tag: card number (B) or Track2 (A). The expected order is ClearFields, then set the
' properties, then call a Build method and read INT_IN.
Namespace Classes
Public Class CIntIn
    Property Surcharge As Integer
    Property Line1 As String
    Property Line2 As String
    Property Line3 As String
    Property Line4 As String
    Property Align1 As String
    Property Align2 As String
    Property Align3 As String
    Property Align4 As String
    Property Amount As Integer
    Property StarsAmount As Integer
    Property TransactionType As CEnums.TransactionTypes
    Property CreditTerm As Global.CEnums.EnuCreditTerms
    Property CurrencyCode As Global.CEnums.EnuCurrencyCode
    Property TransactionCode As Global.CEnums.Enu_PanEntryMode_EntryMode
    Property AuthorizationNumber As String
    Property NoPayments As Integer
    Property FirstPayment As Integer
    Property NotFirstPayment As Integer
    Property ECRNumber As Integer
    Property J As Global.CEnums.EnuJCodes
    Property AddOnData As String
    Property UserData As String
    Property CardNumber As String
    Property TerminalId As String
    Property INT_IN As String
    Property Track2 As String
    Property ID As Integer

    ''' <summary>
    ''' A new instance holds Nothing in its string properties, and the tag builders call Trim or
    ''' Length on them, so call this method or set every string before building. TerminalId and ID
    ''' are not reset, so they carry over between transactions.
    ''' </summary>
    Sub ClearFields()
        Surcharge = Nothing
        Line1 = String.Empty
        Line2 = String.Empty
        Line3 = String.Empty
        Line4 = String.Empty
        Align1 = String.Empty
        Align2 = String.Empty
        Align3 = String.Empty
        Align4 = String.Empty
        Amount = Nothing
        StarsAmount = 0
        TransactionType = Nothing
        CreditTerm = Nothing
        CurrencyCode = Nothing
        TransactionCode = Nothing
        AuthorizationNumber = String.Empty
        NoPayments = Nothing
        FirstPayment = Nothing
        NotFirstPayment = Nothing
        ECRNumber = Nothing
        J = Nothing
        AddOnData = String.Empty
        UserData = String.Empty
        CardNumber = String.Empty
        INT_IN = String.Empty
        Track2 = String.Empty
    End Sub

    ''' <summary>
    ''' The result goes into INT_IN and the return value is always 0. The tag order is B, C, D, E,
    ''' F/G/H, I, J, Z, S, X, Y.
    ''' </summary>
    Function BuildINT_IN() As Integer
        INT_IN = BuildBTag() & BuildCTag() & BuildDTag() & BuildETag() & BuildInstallmentTags() & BuildITag() & BuildJTag() & BuildZTag() &
            BuildSTag() & BuildXTag() & BuildYTag()
        Return 0
    End Function
    Function BuildINT_INWithTrack2() As Integer
        INT_IN = BuildATag() & BuildCTag() & BuildDTag() & BuildETag() & BuildInstallmentTags() & BuildITag() & BuildJTag() & BuildZTag() &
            BuildSTag() & BuildXTag() & BuildYTag()
        Return 0
    End Function
    Private Function BuildBTag() As String
        If CardNumber.Trim = "" Then Return ""
        Return "B" & CardNumber
    End Function
    Private Function BuildATag() As String
        If Track2.Trim = "" Then Return ""
        Return "A" & Track2
    End Function
    Private Function BuildCTag() As String
        ' Amount 1500 with StarsAmount 200 gives "C1500*200", and with StarsAmount 0 it gives
        ' "C1500".
        Dim sStr As String = "C" & Amount.ToString
        If StarsAmount > 0 Then
            sStr &= "*" & StarsAmount.ToString
        End If
        Return sStr
    End Function
    Private Function BuildDTag() As String
        ' The fields are two digits for the type, one for the credit term, one for the currency
        ' and two for the entry mode, so the values 1, 1, 1, 0 give "D011100". These are minimum
        ' widths, and a value of 10 or more widens its field.
        Return "D" & CInt(TransactionType).ToString("00") & CInt(CreditTerm).ToString("0") & CInt(CurrencyCode).ToString("0") & CInt(TransactionCode).ToString("00")
    End Function

    Private Function BuildETag() As String
        If AuthorizationNumber.Length = 0 Then Return ""
        Return "E" & AuthorizationNumber
    End Function
    Private Function BuildInstallmentTags() As String
        ' For example, NoPayments 3, FirstPayment 400 and NotFirstPayment 300 give "F400G300H3",
        ' with no padding.
        If NoPayments > 0 Then
            Return "F" & FirstPayment & _
                   "G" & NotFirstPayment & _
                  "H" & NoPayments
        Else
            Return ""
        End If
    End Function

    Private Function BuildITag() As String
        If ECRNumber <= 0 Then Return ""
        ' The number is zero-padded to three digits, so 7 gives "I007".
        Return "I" & ECRNumber.ToString("000")
    End Function
    Private Function BuildJTag() As String
        ' Always emitted, even when J is 0.
        Return "J" & CInt(J).ToString("0")
    End Function
    Private Function BuildZTag() As String
        ' Z and X test only for zero length, so text made only of spaces is still sent.
        If AddOnData.Length = 0 Then Return ""
        Return "Z" & AddOnData
    End Function
    Private Function BuildXTag() As String
        If UserData.Length = 0 Then Return ""
        Return "X" & UserData
    End Function
    Private Function BuildSTag() As String
        ' The emptiness test does not trim, so a TerminalId of spaces gives just "S".
        If TerminalId.Length = 0 Then Return ""
        Return "S" & TerminalId.Trim
    End Function
    Private Function BuildYTag() As String
        ' Only a positive ID is sent. For example, 42 gives "Y000000042".
        Return IIf(ID > 0, "Y" & ID.ToString.PadLeft(9, "0"), String.Empty)
    End Function

    Public Sub New()
    End Sub
End Class
End Namespace
