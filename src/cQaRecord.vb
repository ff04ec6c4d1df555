' Manages a QA file whose Test elements each have ID, Description and Request children. cQaFile
' lists the tests in a DataGridView through one cQaRecord per Test, and looks up, deletes or
' renames tests by ID. Each method reloads the file from FullFilePath. Edits are saved to the path
' in the config file's sQAFile entry (default Qa.XML), which need not be the file that was loaded.
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml.Linq

Public Class cQaFile

    Property FullFilePath As String
    Private Property GridQa As DataGridView

    ''' <summary>
    ''' Returns 20001 when the file does not exist. Otherwise it returns success even if an
    ''' exception stops the loop, and rows already added stay in the grid. XDocument.Load runs
    ''' outside the Try, so malformed XML reaches the caller.
    ''' </summary>
    Public Function ParseQaFile() As Integer

        If Not My.Computer.FileSystem.FileExists(FullFilePath) Then
            Return 20001
        End If

        Dim doc As XDocument = XDocument.Load(FullFilePath)
        Try
            For Each Test As XElement In doc.Descendants("Test")
                ' A Test without an ID child throws here, which the catches below swallow, ending
                ' the loop early.
                Dim oQaRecord As New cQaRecord(Test, Test.Element("ID").Value)
                oQaRecord.ParseQaRecordAndAddToGrid(GridQa)
            Next

        Catch noFile As FileNotFoundException
        Catch noDirectory As DirectoryNotFoundException
        Catch ioException As IOException
        Catch except As Exception
        Finally
        End Try
        Return SmartRetailReturnCode.SRCodesIns.iSuccess

    End Function

    Public Sub New(sQaFileName As String, dgvQa As DataGridView)
        Me.FullFilePath = sQaFileName
        Me.GridQa = dgvQa
    End Sub

    ''' <summary>
    ''' GridQa stays Nothing with this constructor, so ParseQaFile adds no rows.
    ''' </summary>
    Public Sub New(sQaFileName As String)
        Me.FullFilePath = sQaFileName

    End Sub

    ''' <summary>
    ''' Returns the Request element as markup including its own tag, "Id not Found" when no ID
    ''' matches, or the exception text. When IDs repeat, the first match wins.
    ''' </summary>
    Public Function GetTestRequestXml(id As String) As String

        Dim doc As XDocument = XDocument.Load(FullFilePath)
        Dim retVal As String = "Id not Found"
        Try
            For Each Test As XElement In doc.Descendants("Test")
                If (id = Test.Element("ID").Value) Then
                    retVal = Test.Element("Request").ToString
                    Exit For
                End If
            Next
        Catch noFile As FileNotFoundException
            retVal = noFile.ToString
        Catch noDirectory As DirectoryNotFoundException
            retVal = noDirectory.ToString
        Catch ioException As IOException
            retVal = ioException.ToString
        Catch except As Exception
            retVal = except.ToString
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Returns success when the first Test with the ID is removed and saved, and also when no ID
    ''' matches. Any exception gives 1.
    ''' </summary>
    Public Function DeleteRequestXml(id As String) As Integer

        Dim doc As XDocument = XDocument.Load(FullFilePath)
        Dim retVal As Integer = SmartRetailReturnCode.SRCodesIns.iSuccess
        Try
            For Each Test As XElement In doc.Descendants("Test")
                If (id = Test.Element("ID").Value) Then
                    ' Exit For right after Remove ends the enumeration over the changed tree. The
                    ' save goes to the configured QA file path.
                    Test.Remove()
                    doc.Save(UtilsLib.UtilsL.ConfigIniValue(UtilsLib.UtilsL.ConfigIniType.sQAFile, "Qa.XML"))
                    Exit For
                End If
            Next
        Catch noFile As FileNotFoundException
            retVal = 1
        Catch noDirectory As DirectoryNotFoundException
            retVal = 1
        Catch ioException As IOException
            retVal = 1
        Catch except As Exception
            retVal = 1
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' The matching Test must have a Description child, or the exception turns the result into 1.
    ''' Only the first match is renamed.
    ''' </summary>
    Public Function RenameRequestXmlDescription(id As String, description As String) As Integer
        Dim doc As XDocument = XDocument.Load(FullFilePath)
        Dim retVal As Integer = SmartRetailReturnCode.SRCodesIns.iSuccess
        Try
            For Each Test As XElement In doc.Descendants("Test")
                If (id = Test.Element("ID").Value) Then
                    Test.Element("Description").SetValue(description)
                    doc.Save(UtilsLib.UtilsL.ConfigIniValue(UtilsLib.UtilsL.ConfigIniType.sQAFile, "Qa.XML"))
                    Exit For
                End If
            Next
        Catch noFile As FileNotFoundException
            retVal = 1
        Catch noDirectory As DirectoryNotFoundException
            retVal = 1
        Catch ioException As IOException
            retVal = 1
        Catch except As Exception
            retVal = 1
        End Try
        Return retVal
    End Function

End Class

''' <summary>
''' Holds one Test element and its ID and turns them into a grid row. TotalAll gives access to the
''' cTotalTran created with each instance.
''' </summary>
Public Class cQaRecord

    Private _sQaRow As String
    Private _iIndex As Integer
    Property RawQaRecord As XElement
    Property Index As String
    Property Description As String
    Property QaTest As String
    Private m_cTotalAll As cTotalTran = New cTotalTran()

    Public Sub New(sQaRow As String, iIndex As Integer)
        Me._sQaRow = sQaRow
        Me._iIndex = iIndex

    End Sub

    Public ReadOnly Property TotalAll As cTotalTran
        Get
            Return m_cTotalAll
        End Get
    End Property

    ''' <summary>
    ''' index is the Test's ID text, used as the grid row's first cell.
    ''' </summary>
    Public Sub New(rawQaRecord As XElement, index As String)
        Me.Index = index
        Me.RawQaRecord = rawQaRecord
    End Sub

    ''' <summary>
    ''' The row is added only when parsing reports success. ParseQaRecord returns success unless it
    ''' throws.
    ''' </summary>
    Public Function ParseQaRecordAndAddToGrid(dgvQa As DataGridView) As Integer

        Dim RetVal As Integer = ParseQaRecord()
        If RetVal = SmartRetailReturnCode.SRCodesIns.iSuccess Then
            RetVal = AddQaRecordToGrid(dgvQa)
        End If
        Return RetVal
    End Function

    Public Function ParseQaRecord() As Integer

        ' Both Description and Request children are required, or this throws. QaTest keeps the
        ' Request's inner text, not its markup.
        Description = RawQaRecord.Element("Description").Value
        QaTest = RawQaRecord.Element("Request").Value
        Return SmartRetailReturnCode.SRCodesIns.iSuccess
    End Function

    Public Function AddQaRecordToGrid(dgvQa As DataGridView) As Integer
        ' Adds a row of ID and description, then selects the first row after each add, so the
        ' grid's first test stays selected.
        dgvQa.Rows.Add(Index, Description)
        dgvQa.Rows(0).Selected = True
        Return SmartRetailReturnCode.SRCodesIns.iSuccess
    End Function

    Private Function AddQaTotalRecordToGrid(pTotalRecord As cTotalTran, dgvQa As DataGridView) As Integer
        Return SmartRetailReturnCode.SRCodesIns.iSuccess
    End Function

End Class
