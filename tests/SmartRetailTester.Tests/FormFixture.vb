Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The main form as the program opens it, shared by the tests (the program has one main form and
''' one set of request fields), with the request fields, the pinpad and Config.ini set back before
''' each test.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Private Shared _form As FrmMain
    Private Shared ReadOnly ConfigFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Config.ini")
    Private _originalConfig As String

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

    ''' <summary>Puts a setting into Config.ini for this test, in front of the one shipped.</summary>
    Protected Sub SetConfig(name As String, value As String)
        If _originalConfig Is Nothing Then _originalConfig = File.ReadAllText(ConfigFile)
        File.WriteAllText(ConfigFile, name & "=" & value & Environment.NewLine & File.ReadAllText(ConfigFile))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _originalConfig IsNot Nothing Then File.WriteAllText(ConfigFile, _originalConfig)
    End Sub
End Class
