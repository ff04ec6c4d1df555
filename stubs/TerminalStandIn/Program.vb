''' <summary>
''' Starts the card-terminal stand-in on the address given (default 127.0.0.1:8080) and serves until
''' the process is stopped.
''' </summary>
Module Program
    Sub Main(args As String())
        Dim address As String = If(args.Length > 0, args(0), "127.0.0.1:8080")
        Call New TerminalServer(address).Start()
        Console.WriteLine("Card terminal stand-in listening on http://" & address & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
