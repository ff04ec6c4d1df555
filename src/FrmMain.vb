''' <summary>
''' The main window: the request fields in a property grid, and what each function sends and gets
''' back.
''' </summary>
Public Class FrmMain

    ''' <summary>
    ''' One RequestTreatment lives as long as the form and is handed to every Execute call.
    ''' ICommand.Execute takes it ByRef, so a command may replace the instance that later runs then
    ''' use.
    ''' </summary>
    Private ReadOnly _deal As New CaspitPayment.RequestTreatment

    Public Sub New()
        InitializeComponent()
        ' This must be set before any command runs. CXmlCommand.ParseResponseXml logs through
        ' Globals.Opener, and XmlParse shows the response through it, so both would hit Nothing
        ' without this line.
        Opener = Me
        ' The grid edits the shared Globals.FunctionInput object itself. That is why NewCommand,
        ' NewHttpRequest and PaymentSync see the user's edits without copying them from the grid.
        pgFunctionInput.SelectedObject = FunctionInput
    End Sub

    ''' <summary>
    ''' A new command for the function chosen in the property grid.
    ''' </summary>
    Private Function NewCommand() As Interfaces.ICommand
        ' Each case maps a function code to the command class of the same name with the Command
        ' prefix. A code with no case here falls through to Nothing.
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
        ' Code and description are always written together, so the two boxes match. For example,
        ' 20006 shows "Terminal communication failed", and a pinpad code such as 7 shows "Result
        ' code 7".
        ResultCode = code
        ResultDescription = ErrorHandler.GetResultDescription(code)
    End Sub

    ''' <summary>
    ''' Runs the function chosen in the property grid and shows the code it returns.
    ''' </summary>
    Friend Sub ExecuteFunction()
        ' Each run gets a new command instance, so nothing is left over from the previous run
        ' inside the command. The instance is stored on FunctionInput before Execute, so the input
        ' object holds the command that is running.
        FunctionInput.Command = NewCommand()
        ShowResult(FunctionInput.Command.Execute(_deal))
    End Sub

    Private Sub btnExecute_Click(sender As Object, e As EventArgs) Handles btnExecute.Click
        ExecuteFunction()
    End Sub

    ''' <summary>
    ''' The path is computed anew on every QA action rather than kept, so each cQaFile is built from
    ''' the current config value.
    ''' </summary>
    Private Function QaFilePath() As String
        Return UtilsLib.UtilsL.ConfigIniValue(UtilsLib.UtilsL.ConfigIniType.sQAFile, "Qa.XML")
    End Function

    Private Function SelectedQaRow() As DataGridViewRow
        ' Only the first selected row counts. With nothing selected this gives Nothing, and every
        ' QA action returns early on that before touching any cell.
        Return If(dgvQa.SelectedRows.Count = 0, Nothing, dgvQa.SelectedRows(0))
    End Function

    ''' <summary>
    ''' Lists the tests of the QA file in the grid.
    ''' </summary>
    Friend Sub LoadQaFile()
        ' The grid is emptied before cQaFile is handed it to fill, and the code ParseQaFile
        ' returns is shown as the result.
        dgvQa.Rows.Clear()
        ShowResult(New cQaFile(QaFilePath, dgvQa).ParseQaFile())
    End Sub

    ''' <summary>
    ''' Sends the selected test's request XML through the function chosen in the property grid.
    ''' </summary>
    Friend Sub RunQaTest()
        Dim row As DataGridViewRow = SelectedQaRow()
        If row Is Nothing Then Return
        ' Cell 0 is the key used to look up the test's request XML. The XML goes out through
        ' ExecuteXml of whichever function the property grid currently names, not through Execute,
        ' so the request fields are not read.
        ShowResult(NewCommand().ExecuteXml(New cQaFile(QaFilePath).GetTestRequestXml(CStr(row.Cells(0).Value))))
    End Sub

    Friend Sub DeleteQaTest()
        Dim row As DataGridViewRow = SelectedQaRow()
        If row Is Nothing Then Return
        ' VB cannot start a statement with New, so Call is needed to invoke a method on the new
        ' object. The grid is then reloaded so it shows the file as it now stands.
        Call New cQaFile(QaFilePath).DeleteRequestXml(CStr(row.Cells(0).Value))
        LoadQaFile()
    End Sub

    ''' <summary>
    ''' Saves the selected row's edited description to the QA file.
    ''' </summary>
    Friend Sub RenameQaTest()
        ' EndEdit commits a cell that is still in edit mode. Without it, cell 1 could still hold
        ' the old description, and that old text would be saved.
        dgvQa.EndEdit()
        Dim row As DataGridViewRow = SelectedQaRow()
        If row Is Nothing Then Return
        Call New cQaFile(QaFilePath).RenameRequestXmlDescription(CStr(row.Cells(0).Value), CStr(row.Cells(1).Value))
        LoadQaFile()
    End Sub

    Private Function NewHttpRequest() As Classes.CHttpRequest
        ' A fresh request object is built for each call. Address, port and terminal id come from
        ' the config, and the timeout comes from the request fields. A port value that is not a
        ' number makes CInt throw.
        Return New Classes.CHttpRequest With {
            .TerminalIpAddress = UtilsLib.UtilsL.ConfigIniValue(UtilsLib.UtilsL.ConfigIniType.TerminalIP, ""),
            .TerminalTcpPortNumber = CInt(UtilsLib.UtilsL.ConfigIniValue(UtilsLib.UtilsL.ConfigIniType.TerminalPort, "80")),
            .TimeoutInSeconds = FunctionInput.TimeoutInSeconds,
            .TerminalId = UtilsLib.UtilsL.ConfigIniValue(UtilsLib.UtilsL.ConfigIniType.TerminalID, "")}
    End Function

    ''' <summary>
    ''' Sends a sale built as INT_IN from the request fields to the terminal.
    ''' </summary>
    Friend Sub PaymentSync()
        Dim intIn As New Classes.CIntIn
        intIn.ClearFields()
        With FunctionInput
            intIn.Surcharge = .Surcharge
            intIn.Line1 = .Line1
            intIn.Line2 = .Line2
            intIn.Line3 = .Line3
            intIn.Line4 = .Line4
            intIn.Align1 = .Align1
            intIn.Align2 = .Align2
            intIn.Align3 = .Align3
            intIn.Align4 = .Align4
            intIn.Amount = .Amount
            intIn.StarsAmount = .StarsAmount
            ' Val takes the leading number of the value and gives 0 when there is none. For
            ' example, "1" gives 1 and "" gives 0. CInt then narrows the Double that Val returns.
            intIn.TransactionType = CInt(Val(.TransactionType))
            intIn.CreditTerm = .CreditTerm
            intIn.CurrencyCode = .CurrencyCode
            ' If(x, "") turns a field the user left as Nothing into an empty string. The same
            ' pattern is used for the card number, Track2, Zdata and XField below.
            intIn.AuthorizationNumber = If(.AuthorizationNumber, "")
            intIn.NoPayments = .NoPayments
            intIn.FirstPayment = .FirstPayment
            intIn.NotFirstPayment = .NotFirstPayment
            intIn.J = .J
            intIn.CardNumber = If(.CardNumber, "")
            intIn.Track2 = If(.Track2, "")
            intIn.ID = .Id
            intIn.TransactionCode = .PanEntryModeEntryMode
            intIn.AddOnData = If(.Zdata, "")
            intIn.UserData = If(.XField, "")
        End With
        Dim terminal As Classes.CHttpRequest = NewHttpRequest()
        ' The terminal id comes from the same object that sends the sale, so the INT_IN and the
        ' transport carry the same id.
        intIn.TerminalId = terminal.TerminalId
        ' A non-empty Track2 selects the builder that uses it. Otherwise the INT_IN is built from
        ' the other fields. Because Nothing was already turned into "", this comparison never sees
        ' Nothing.
        If intIn.Track2 <> "" Then
            intIn.BuildINT_INWithTrack2()
        Else
            intIn.BuildINT_IN()
        End If
        ' The exact INT_IN text is logged, with the time, before it is sent.
        AddToLog(intIn.INT_IN, True)
        Dim intOt As String = ""
        ShowResult(terminal.PaymentSync(intIn.INT_IN, intOt))
    End Sub

    Friend Sub ShvaFullCommunication()
        Dim statisNis As String = ""
        Dim statisDollar As String = ""
        ShowResult(NewHttpRequest().ShvaFullCommunication(statisNis, statisDollar))
    End Sub

    Friend Sub CheckPosConnection()
        ShowResult(NewHttpRequest().CheckPosConnection())
    End Sub

    ''' <summary>
    ''' Prints the customer receipt, cuts the paper and prints the merchant receipt.
    ''' </summary>
    Friend Sub PrintReceipts()
        ' Customer lines, a paper cut, then merchant lines go out in that order as one job, which
        ' EndDoc closes after the last line.
        Dim printer As New Classes.CPosPrinter(Application.StartupPath)
        printer.RTL = True
        For Each line As String In txtCustomerReceipt.Lines
            printer.WriteLine(line)
        Next
        printer.CutPaper()
        For Each line As String In txtMerchantReceipt.Lines
            printer.WriteLine(line)
        Next
        printer.EndDoc()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        PrintReceipts()
    End Sub

    Private Sub btnPaymentSync_Click(sender As Object, e As EventArgs) Handles btnPaymentSync.Click
        PaymentSync()
    End Sub

    Private Sub btnShvaFullCommunication_Click(sender As Object, e As EventArgs) Handles btnShvaFullCommunication.Click
        ShvaFullCommunication()
    End Sub

    Private Sub btnCheckPosConnection_Click(sender As Object, e As EventArgs) Handles btnCheckPosConnection.Click
        CheckPosConnection()
    End Sub

    Private Sub btnQaLoad_Click(sender As Object, e As EventArgs) Handles btnQaLoad.Click
        LoadQaFile()
    End Sub

    Private Sub btnQaRun_Click(sender As Object, e As EventArgs) Handles btnQaRun.Click
        RunQaTest()
    End Sub

    Private Sub btnQaDelete_Click(sender As Object, e As EventArgs) Handles btnQaDelete.Click
        DeleteQaTest()
    End Sub

    Private Sub btnQaRename_Click(sender As Object, e As EventArgs) Handles btnQaRename.Click
        RenameQaTest()
    End Sub

    Public Property ResultCode As Integer
        Get
            ' Val reads an empty box as 0. So after ClearOutputFields, ResultCode reads 0, the
            ' same as Success, and "20006" reads 20006.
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
        ' With withTime True, a line comes out like "14:05:09 text", using the 24-hour clock.
        ' Every line ends with a newline, so the next call starts on a new line.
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
            ' Parsing and writing the XML back re-indents it. Any text that does not parse,
            ' including an empty string, falls to the Catch branch and is shown as it is.
            txtXmlViewer.Text = XElement.Parse(xml).ToString
        Catch ex As Exception
            txtXmlViewer.Text = xml
        End Try
    End Sub

    Public Sub DisplayHTTPRequestOnXmlViewer(url As String)
        ' The URL is shown as raw text, with no attempt to parse it.
        txtXmlViewer.Text = url
    End Sub

End Class
