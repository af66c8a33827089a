' The stand-in host's start: /regserver or /unregserver registers the add-ins beside it; a plain start runs
' Outlook with the registered add-ins and reads commands, one a line, until quit or the end of input.
Module Program
    <STAThread>
    Sub Main(ByVal args As String())
        If args.Length > 0 AndAlso (args(0) = "/regserver" OrElse args(0) = "/unregserver") Then
            Host.RegisterAddins(args(0) = "/unregserver")
            Console.WriteLine(If(args(0) = "/regserver", "Registered.", "Unregistered."))
            Return
        End If
        Dim outlook As New Host(Console.Out)
        outlook.Start()
        Dim line As String
        Do
            Console.Write("> ")
            line = Console.ReadLine()
            If line Is Nothing Then
                outlook.Quit()
                Exit Do
            End If
            If Console.IsInputRedirected Then Console.WriteLine(line)
        Loop While outlook.Execute(line)
    End Sub
End Module
