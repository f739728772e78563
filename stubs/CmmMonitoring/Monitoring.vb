' Stand-in for CMM Monitoring, the program that evaluates the results of CMM Check: it notes each
' start with its arguments in "CMM Monitoring.log" beside itself and ends.
Module Monitoring
    Sub Main(args As String())
        Dim log = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CMM Monitoring.log")
        IO.File.AppendAllText(log, $"{Date.Now:s} started with: {String.Join(" ", args)}{Environment.NewLine}")
    End Sub
End Module
