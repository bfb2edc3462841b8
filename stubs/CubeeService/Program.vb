' Starts the Cubee web service stand-in at the MaintainCubee client's URL setting; a port given
' as the first argument replaces the setting's port.
Module Program
    Sub Main(ByVal args As String())
        Dim url As New UriBuilder(New CB.com.zaltelix.ingridaccount.MaintainCubee().Url)
        If args.Length > 0 Then url.Port = CInt(args(0))
        Dim prefix As String = url.Scheme & "://" & url.Host & ":" & url.Port & "/"
        Dim server As New CubeeServer(prefix, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "users.txt"))
        server.Start()
        Console.WriteLine("Cubee service stand-in listening on " & prefix & "; Enter stops it.")
        If Console.ReadLine() Is Nothing Then Threading.Thread.Sleep(Threading.Timeout.Infinite)
        server.Stop()
    End Sub
End Module
