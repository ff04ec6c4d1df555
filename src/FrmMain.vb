''' <summary>
''' The main window: the request fields in a property grid, and what each function sends and gets
''' back.
''' </summary>
Public Class FrmMain

    Private ReadOnly _deal As New CaspitPayment.RequestTreatment

    Public Sub New()
        InitializeComponent()
        Opener = Me
        pgFunctionInput.SelectedObject = FunctionInput
    End Sub

    ''' <summary>
    ''' A new command for the function chosen in the property grid.
    ''' </summary>
    Private Function NewCommand() As Interfaces.ICommand
        Select Case FunctionInput.ApiFunctionCode
            Case CEnums.Functions.ZennotraMiniDisplay : Return New Classes.Commands.CommandZennotraMiniDisplay
            Case CEnums.Functions.ZennotraMiniInput : Return New Classes.Commands.CommandZennotraMiniInput
            Case CEnums.Functions.ZennotraMiniGeneric : Return New Classes.Commands.CommandZennotraMiniGeneric
            Case CEnums.Functions.ZennotraMiniCommit : Return New Classes.Commands.CommandZennotraMiniCommit
            Case CEnums.Functions.ZennotraMiniPinPadConfiguration : Return New Classes.Commands.CommandZennotraMiniPinPadConfiguration
            Case CEnums.Functions.ZennotraMiniTransactionQuery : Return New Classes.Commands.CommandZennotraMiniTransactionQuery
            Case CEnums.Functions.CheckPinPadConnection : Return New Classes.Commands.CommandCheckPinPadConnection
            Case CEnums.Functions.Swipe : Return New Classes.Commands.CommandSwipe
            Case CEnums.Functions.PaymentSyncPcl : Return New Classes.Commands.CommandPaymentSyncPcl
        End Select
        Return Nothing
    End Function

    Private Sub ShowResult(code As Integer)
        ResultCode = code
        ResultDescription = ErrorHandler.GetResultDescription(code)
    End Sub

    ''' <summary>
    ''' Runs the function chosen in the property grid and shows the code it returns.
    ''' </summary>
    Friend Sub ExecuteFunction()
        FunctionInput.Command = NewCommand()
        ShowResult(FunctionInput.Command.Execute(_deal))
    End Sub

    Private Sub btnExecute_Click(sender As Object, e As EventArgs) Handles btnExecute.Click
        ExecuteFunction()
    End Sub

    Public Property ResultCode As Integer
        Get
            Return CInt(Val(txtResultCode.Text))
        End Get
        Set(value As Integer)
            txtResultCode.Text = value.ToString
        End Set
    End Property

    Public Property ResultDescription As String
        Get
            Return txtResultDescription.Text
        End Get
        Set(value As String)
            txtResultDescription.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Adds a line to the log, with the time in front when withTime is True.
    ''' </summary>
    Public Sub AddToLog(text As String, withTime As Boolean)
        txtLog.AppendText(If(withTime, Date.Now.ToString("HH:mm:ss") & " ", "") & text & Environment.NewLine)
    End Sub

    ''' <summary>
    ''' Empties the response, transaction id, both receipts, the XML viewer and the result.
    ''' </summary>
    Public Sub ClearOutputFields()
        txtResponse.Clear()
        txtTransactionId.Clear()
        txtCustomerReceipt.Clear()
        txtMerchantReceipt.Clear()
        txtXmlViewer.Clear()
        txtResultCode.Clear()
        txtResultDescription.Clear()
    End Sub

    ''' <summary>
    ''' Shows the text indented when it is XML, and as it is otherwise.
    ''' </summary>
    Public Sub DisplayXmlOnXmlViewer(xml As String)
        Try
            txtXmlViewer.Text = XElement.Parse(xml).ToString
        Catch ex As Exception
            txtXmlViewer.Text = xml
        End Try
    End Sub

    Public Sub DisplayHTTPRequestOnXmlViewer(url As String)
        txtXmlViewer.Text = url
    End Sub

End Class
