' The web and SMTP stand-in (stubs/Server) for the whole run: the program's server settings point at it.
Public Module StandIns
    Public ServerData, MailOut, WebBase As String
    Private server As Process

    Public Sub StartServer()
        Dim exe = Environment.GetEnvironmentVariable("VELRINIX_SERVER")
        If String.IsNullOrEmpty(exe) OrElse Not File.Exists(exe) Then Return
        ServerData = Path.Combine(Work, "server") : MailOut = Path.Combine(Work, "mails")
        Directory.CreateDirectory(ServerData) : Directory.CreateDirectory(MailOut)
        For Each f In Directory.GetFiles(Path.Combine(Path.GetDirectoryName(exe), "..", "..", "..", "..", "..", "tests", "data", "server"))
            File.Copy(f, Path.Combine(ServerData, Path.GetFileName(f)))
        Next
        Dim http = FreePort(), smtp = FreePort()
        server = Process.Start(New ProcessStartInfo("mono", $"""{exe}"" {http} {smtp} ""{ServerData}"" ""{MailOut}""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Do
            Dim line = server.StandardOutput.ReadLine()
            If line Is Nothing OrElse line = "ready" Then Exit Do
        Loop
        WebBase = $"http://127.0.0.1:{http}/"
        Dim s = Global.VelriNix.My.MySettings.Default
        s.siteweb = WebBase & "~velrinix/"
        s.urlQuestionnaire = WebBase & "~pratiques/"
        s.urlDokiliko = WebBase & "doctors/appointments"
        s.urlClicRDV = WebBase & "api/v1"
        s.smtpHost = "127.0.0.1"
        s.smtpPort = smtp
        ' The SMTP stand-in's certificate is trusted as the README says, once for this user.
        Process.Start(New ProcessStartInfo("cert-sync", $"--quiet --user ""{Path.ChangeExtension(exe, ".crt")}""") With {.UseShellExecute = False}).WaitForExit()
        Net.ServicePointManager.DefaultConnectionLimit = 64 ' as the program's App.config sets it
    End Sub

    Public Sub StopServer()
        If server IsNot Nothing AndAlso Not server.HasExited Then server.Kill()
    End Sub

    ' Mono runs an address handed to Process.Start as a file path: a script there stands for the browser.
    ' Gives the file that the script makes when the address is opened.
    Public Function Browser(url As String) As String
        Dim script = Path.Combine(Environment.CurrentDirectory, url.Replace("//", "/")), opened = script & ".opened"
        Directory.CreateDirectory(Path.GetDirectoryName(script))
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "touch '" & opened & "'" & vbLf)
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Return opened
    End Function

    Private Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function
End Module
