' Starts the provider's service replacement: ProviderService ADDRESS PORT PHONE PIN; it serves until it is stopped.
Module Program
    Sub Main(ByVal args As String())
        If args.Length <> 4 Then
            Console.Error.WriteLine("usage: ProviderService ADDRESS PORT PHONE PIN")
            Environment.Exit(2)
        End If
        Dim service As New Service(args(0), CInt(args(1)), args(2), args(3), Console.Out)
        service.Start()
        Console.WriteLine("Provider service on http://" & args(0) & ":" & args(1) & "/ for account " & args(2))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
