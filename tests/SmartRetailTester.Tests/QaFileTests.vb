Imports System.IO

''' <summary>
''' Works on Qa.XML through the form's grid, whose first two cells hold a test's ID and its
''' Description.
''' </summary>
Public Class QaFileTests
    Inherits FormTest

    Private Function Rows() As String()
        Return Enumerable.Range(0, Form.dgvQa.Rows.Count).Select(Function(i) CStr(Form.dgvQa.Rows(i).Cells(0).Value) & ":" & CStr(Form.dgvQa.Rows(i).Cells(1).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Copies the shipped Qa.XML into a new random temp folder and points sQAFile at it, so renames
    ''' and deletes change only the copy. SetConfig puts the line first, and ConfigIniValue takes
    ''' the first match.
    ''' </summary>
    Private Function TempQaFile() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim fileName As String = Path.Combine(folder, "Qa.XML")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Qa.XML"), fileName)
        SetConfig("sQAFile", fileName)
        Return fileName
    End Function

    <Fact>
    Public Sub LoadListsTheShippedTestsAndRunSendsTheSelectedOne()
        SetConfig("sQAFile", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Qa.XML"))
        Form.LoadQaFile()
        Assert.Equal(0, Form.ResultCode)
        Assert.Equal({"1:Display four lines", "2:Commit a payment of 15.00", "3:Query the last transaction"}, Rows())

        ' RunQaTest sends the selected row's stored request, so the RequestId comes from the
        ' file's second test, not from the form.
        Form.dgvQa.Rows(1).Selected = True
        FunctionInput.ApiFunctionCode = CEnums.Functions.ZennotraMiniCommit
        Form.RunQaTest()
        Assert.Equal(0, Form.ResultCode)
        Assert.Equal("20260101090100", Viewer().Element("RequestId").Value)
        Assert.NotEmpty(Viewer().Element("Uid").Value)
    End Sub

    <Fact>
    Public Sub RenameAndDeleteChangeTheFileAndTheList()
        Dim fileName As String = TempQaFile()
        Form.LoadQaFile()
        Form.dgvQa.Rows(2).Selected = True
        Form.dgvQa.Rows(2).Cells(1).Value = "Last transaction"
        Form.RenameQaTest()
        Assert.Equal("3:Last transaction", Rows()(2))
        ' The rename is written through to the file at once, not only to the grid.
        Assert.Contains("<Description>Last transaction</Description>", File.ReadAllText(fileName))

        Form.dgvQa.Rows(0).Selected = True
        Form.DeleteQaTest()
        Assert.Equal({"2:Commit a payment of 15.00", "3:Last transaction"}, Rows())
        ' Deleting does not renumber: the rows left keep IDs 2 and 3.
        Assert.DoesNotContain("<ID>1</ID>", File.ReadAllText(fileName))
    End Sub

    <Fact>
    Public Sub MissingFileGives20001AndNoRows()
        ' This is a random name in the temp folder that is never created.
        SetConfig("sQAFile", Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
        Form.LoadQaFile()
        Assert.Equal(20001, Form.ResultCode)
        Assert.Equal("QA file not found", Form.ResultDescription)
        Assert.Empty(Rows())
    End Sub

    <Fact>
    Public Sub RenameOfATestWithoutDescriptionGives1()
        Dim fileName As String = TempQaFile()
        File.WriteAllText(fileName, "<Tests><Test><ID>7</ID><Request><Command>Swipe</Command></Request></Test></Tests>")
        ' Without a Description element the rename returns 1 and writes nothing to the file.
        Assert.Equal(1, New cQaFile(fileName).RenameRequestXmlDescription("7", "New name"))
        Assert.DoesNotContain("New name", File.ReadAllText(fileName))
    End Sub
End Class
