Namespace AshraitService
    ''' <summary>
    ''' The service's list of strings: each item is written as a "string" element in the service's
    ''' namespace.
    ''' </summary>
    <System.Runtime.Serialization.CollectionDataContractAttribute(Name:="ArrayOfString", [Namespace]:="http://shva.co.il/xmlwebservices/", ItemName:="string")>
    Public Class ArrayOfString
        Inherits System.Collections.Generic.List(Of String)
    End Class
End Namespace
