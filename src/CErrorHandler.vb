''' <summary>
''' Turns a result code into a short text for the form.
''' </summary>
Public Class CErrorHandler
    ''' <summary>
    ''' Describes each code the program itself returns; any other code, such as one the pinpad
    ''' answered, is given as "Result code N".
    ''' </summary>
    Public Function GetResultDescription(code As Integer) As String
        Select Case code
            Case 0 : Return "Success"
            Case 10053 : Return "Empty response"
            Case 20001 : Return "QA file not found"
            Case 20006 : Return "Terminal communication failed"
            Case 20022 : Return "Response could not be read"
            Case 20023 : Return "Sending the request failed"
            Case Else : Return "Result code " & code
        End Select
    End Function
End Class
