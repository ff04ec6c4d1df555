<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The main form as the program opens it, shared by the tests (the program has one main form and
''' one set of request fields), with the request fields and the pinpad set back before each test.
''' </summary>
Public MustInherit Class FormTest
    Private Shared _form As FrmMain

    Protected ReadOnly Form As FrmMain

    Protected Sub New()
        If _form Is Nothing Then _form = New FrmMain
        Form = _form
        Globals.FunctionInput = New Classes.CFunctionInput
        Form.pgFunctionInput.SelectedObject = Globals.FunctionInput
        Form.CheckBoxGetPinPadConfigurationWithoutTerminalId2.Checked = False
        Form.CheckBoxSetPinPadConfiguration2.Checked = False
        CaspitPayment.PinpadStandIn.Restart()
    End Sub

    ''' <summary>Chooses the function in the grid and runs it as the Execute button does.</summary>
    Protected Function Execute(func As CEnums.Functions) As Integer
        FunctionInput.ApiFunctionCode = func
        Form.ExecuteFunction()
        Return Form.ResultCode
    End Function

    Protected Function Viewer() As XElement
        Return XElement.Parse(Form.txtXmlViewer.Text)
    End Function
End Class
