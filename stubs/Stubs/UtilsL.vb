Imports System.IO

Namespace UtilsLib
    ''' <summary>
    ''' Stand-in for UtilsLib, which is not to be had here: reads the program's settings from
    ''' Config.ini beside the program.
    ''' </summary>
    Public Class UtilsL

        Public Enum ConfigIniType
            TerminalID
            POS_ID
            sQAFile
            TerminalIP
            TerminalPort
        End Enum

        ''' <summary>
        ''' Reads Name=Value lines from Config.ini, skipping section lines and blank lines. A missing
        ''' file or key gives defaultValue. The file is read on every call, so a changed file is seen
        ''' at once.
        ''' </summary>
        Public Shared Function ConfigIniValue(type As ConfigIniType, defaultValue As String) As String
            Dim fileName As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Config.ini")
            If Not File.Exists(fileName) Then Return defaultValue
            For Each line As String In File.ReadAllLines(fileName)
                Dim text As String = line.Trim()
                If text.Length = 0 OrElse text.StartsWith("[") Then Continue For
                Dim equals As Integer = text.IndexOf("="c)
                If equals > 0 AndAlso String.Equals(text.Substring(0, equals).Trim(), type.ToString(), StringComparison.OrdinalIgnoreCase) Then
                    Return text.Substring(equals + 1).Trim()
                End If
            Next
            Return defaultValue
        End Function

    End Class
End Namespace
