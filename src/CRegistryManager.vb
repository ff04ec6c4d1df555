Imports Microsoft.Win32

''' <summary>
''' Reads the program's options from the current user's registry key Software\SmartRetailTester.
''' </summary>
Public Class CRegistryManager
    Public ReadOnly Property GeneralOptions As New CGeneralOptions

    Public Class CGeneralOptions
        ''' <summary>
        ''' The value PrinterName under GeneralOptions, or the default printer's name when the value
        ''' is absent.
        ''' </summary>
        Public ReadOnly Property PrinterName As String
            Get
                Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\SmartRetailTester\GeneralOptions")
                    Dim value As Object = If(key Is Nothing, Nothing, key.GetValue("PrinterName"))
                    If value IsNot Nothing Then Return value.ToString
                End Using
                Return New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer().DeviceName
            End Get
        End Property
    End Class
End Class
