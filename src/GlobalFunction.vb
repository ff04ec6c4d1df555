Imports System.Text

Public Module GlobalFunction
    ''' <summary>
    ''' The pinpad sends Hebrew receipt text in visual order. A line holding a Hebrew letter comes
    ''' back with its characters reversed, while each run of characters that are neither Hebrew
    ''' letters nor spaces (an amount such as 15.00, a Latin word) keeps its own order. Other lines
    ''' come back unchanged.
    ''' </summary>
    Public Function HebrewReverse(line As String) As String
        If Not line.Any(AddressOf IsHebrewLetter) Then Return line
        Dim result As New StringBuilder
        Dim i As Integer = line.Length - 1
        While i >= 0
            If IsHebrewLetter(line(i)) OrElse line(i) = " "c Then
                result.Append(line(i))
                i -= 1
            Else
                Dim runEnd As Integer = i
                While i >= 0 AndAlso Not IsHebrewLetter(line(i)) AndAlso line(i) <> " "c
                    i -= 1
                End While
                result.Append(line, i + 1, runEnd - i)
            End If
        End While
        Return result.ToString
    End Function

    Private Function IsHebrewLetter(c As Char) As Boolean
        Return c >= "א"c AndAlso c <= "ת"c
    End Function
End Module
