' Stand-in for the outside servers the program talks to: the vendor web server (licence, update,
' questionnaires), the Dokiliko and ClicRDV APIs, and the SMTP server of the support mail.
' It listens on 127.0.0.1 only and answers from the data files below, in the shapes the program parses.
'
' Command line:  mono VelriNixServer.exe <httpPort> <smtpPort> <dataDir> <mailOutDir>
' Prints "ready" on stdout once both ports listen, then one line per request on stderr (so a caller that
' stops reading stdout never blocks it). Stop it by killing its process.
'
' HTTP: the route is the last segment of the path, so any base address works
' (settings point at http://127.0.0.1:<httpPort>/~velrinix/, /~pratiques/, /api/v1, ...).
'   request7.php?cle=K, activation.php?cle=K   licence server: ALWAYS refuses (<day>0, <activation>-1,
'                                              no <fichier>, <sms>0); <version> and <email> from update.txt
'   update.php                                 <update><email/><site/><version/><message/><major/></update>
'   updateInfo.php, info.php                   small HTML page with the version and message of update.txt
'   setupVelriNix.exe                          the bytes of <dataDir>/setupVelriNix.exe
'   getUser.php?idadmin=A&scoring=0|1          logins of A in progress (0) / finished (1), joined by "|"
'   getUser.php?idadmin=A&user=A|login         status of that login: 0, 1 or 2 ("0" if unknown, "-1" if A unknown)
'   scoring.php?user=login                     results.xml of the login (404 if no scores)
'   doctors/appointments?doctorId&practiceId&begin&end   Dokiliko JSON (headers login/password in Base64)
'   groups/<groupid>/vevents?calendar_id&start&end&apikey  ClicRDV XML (Authorization: Basic user:pwd)
' SMTP: EHLO, STARTTLS (self-signed certificate, see MakeCertificate; the client must trust it), AUTH LOGIN/PLAIN
' (any password), MAIL, RCPT, DATA: each mail is written to <mailOutDir>/<time>-<n>.eml.
'
' Data files in <dataDir> (UTF-8; one record a line; fields split by "|"; empty lines and "#" lines skipped):
'   update.txt        key=value lines: version (latest version, e.g. V10.1), email, site, message, major
'   setupVelriNix.exe the file served as the installer download
'   users.txt         idadmin|login|status   status 0 = no questionnaire given, 1 = finished, 2 = in progress
'   scores.txt        login|yyyy-MM-dd|questionnaire id|item number|answer
'   accounts.txt      dokiliko|doctorId|practiceId|login|password
'                     clicrdv|groupid|calendarid|apikey|user|password
'   appointments.txt  yyyy-MM-dd HH:mm (start)|yyyy-MM-dd HH:mm (end)|lastname|firstname
'
' results.xml (scoring.php): <results><passation><login/><date/></passation>
'   <reponse><questionnaire/><question/><valeur/></reponse>...</results>, answers sorted by questionnaire
'   then item, so with a results.xsd declaring passation then reponse, DataSet.Tables(1) column 0 is the
'   questionnaire id and column 2 the answer, as cotations.vb reads them.
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Globalization
Imports System.Security.Authentication
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

Module Server

    Private dataDir As String
    Private mailDir As String
    Private cert As X509Certificate2
    Private mailCount As Integer
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Class HttpError
        Inherits Exception
        Public Code As Integer
        Sub New(code As Integer, text As String)
            MyBase.New(text)
            Me.Code = code
        End Sub
    End Class

    Function Main(args As String()) As Integer
        If args.Length < 4 Then
            Console.Error.WriteLine("usage: VelriNixServer.exe <httpPort> <smtpPort> <dataDir> <mailOutDir>")
            Return 2
        End If
        dataDir = args(2)
        mailDir = args(3)
        Directory.CreateDirectory(mailDir)
        cert = MakeCertificate()

        Dim smtp As New TcpListener(IPAddress.Loopback, CInt(args(1)))
        smtp.Start()
        Dim t As New Thread(Sub()
                                Do
                                    Dim c As TcpClient = smtp.AcceptTcpClient()
                                    ThreadPool.QueueUserWorkItem(Sub(o) SmtpSession(c))
                                Loop
                            End Sub)
        t.IsBackground = True
        t.Start()

        Dim http As New HttpListener
        http.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        http.Start()
        Console.WriteLine("ready")
        Do
            Dim ctx As HttpListenerContext = http.GetContext()
            ThreadPool.QueueUserWorkItem(Sub(o) Answer(ctx))
        Loop
    End Function

    ' ---------------------------------------------------------------- data files

    Function Records(file As String) As List(Of String())
        Dim path As String = IO.Path.Combine(dataDir, file)
        Dim list As New List(Of String())
        If Not IO.File.Exists(path) Then Return list
        For Each l As String In IO.File.ReadAllLines(path, Encoding.UTF8)
            If l.Trim() = "" OrElse l.TrimStart().StartsWith("#") Then Continue For
            list.Add(l.Split("|"c).Select(Function(f) f.Trim()).ToArray())
        Next
        Return list
    End Function

    Function UpdateInfo() As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For Each k As String In {"email", "site", "version", "message", "major"}
            d(k) = ""
        Next
        For Each r In Records("update.txt")
            Dim i As Integer = r(0).IndexOf("="c)
            If i > 0 Then d(r(0).Substring(0, i).Trim()) = String.Join("|", r).Substring(i + 1).Trim()
        Next
        Return d
    End Function

    ' start, end, lastname, firstname
    Function Appointments() As IEnumerable(Of Tuple(Of Date, Date, String, String))
        Return Records("appointments.txt").Select(Function(r) Tuple.Create(
            Date.ParseExact(r(0), "yyyy-MM-dd HH:mm", Inv), Date.ParseExact(r(1), "yyyy-MM-dd HH:mm", Inv), r(2), r(3))) _
            .OrderBy(Function(a) a.Item1)
    End Function

    ' ---------------------------------------------------------------- HTTP

    Sub Answer(ctx As HttpListenerContext)
        Dim req = ctx.Request
        Dim q = req.QueryString
        Dim segs As String() = req.Url.AbsolutePath.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
        Dim name As String = If(segs.Length = 0, "", segs(segs.Length - 1))
        Dim status As Integer = 200
        Dim type As String = "text/xml; charset=utf-8"
        Dim body As Byte() = Nothing
        Try
            Dim text As String
            Select Case name
                Case "request7.php", "activation.php"
                    text = LicenceRefusal(q("cle"))
                Case "update.php"
                    Dim u = UpdateInfo()
                    text = Xml(New XElement("update", {"email", "site", "version", "message", "major"}.Select(Function(k) New XElement(k, u(k)))))
                Case "updateInfo.php", "info.php"
                    Dim u = UpdateInfo()
                    type = "text/html; charset=utf-8"
                    text = New XElement("html", New XElement("body", New XElement("h1", "VelriNix " & u("version")), New XElement("p", u("message")))).ToString()
                Case "setupVelriNix.exe"
                    Dim f As String = Path.Combine(dataDir, name)
                    If Not File.Exists(f) Then Throw New HttpError(404, "no installer")
                    type = "application/octet-stream"
                    text = Nothing
                    body = File.ReadAllBytes(f)
                Case "getUser.php"
                    type = "text/plain; charset=utf-8"
                    text = GetUser(q("idadmin"), q("scoring"), q("user"))
                Case "scoring.php"
                    text = Scores(q("user"))
                Case "appointments"
                    type = "application/json; charset=utf-8"
                    text = Dokiliko(q, req.Headers("login"), req.Headers("password"))
                Case "vevents"
                    text = ClicRDV(If(segs.Length > 1, segs(segs.Length - 2), ""), q, req.Headers("Authorization"))
                Case Else
                    Throw New HttpError(404, "not found")
            End Select
            If text IsNot Nothing Then body = Encoding.UTF8.GetBytes(text)
        Catch ex As Exception
            status = If(TypeOf ex Is HttpError, CType(ex, HttpError).Code, 500)
            type = "text/plain; charset=utf-8"
            body = Encoding.UTF8.GetBytes(ex.Message)
        End Try
        Console.Error.WriteLine(req.HttpMethod & " " & req.RawUrl & " -> " & status)
        Try
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = type
            ctx.Response.ContentLength64 = body.Length
            ctx.Response.OutputStream.Write(body, 0, body.Length)
            ctx.Response.Close()
        Catch ex As Exception
        End Try
    End Sub

    Function Xml(root As XElement) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf & root.ToString()
    End Function

    ' velrinix.vb GetLicenceInformations: valid only if day > 0 and activation >= 0. Never so here.
    Function LicenceRefusal(cle As String) As String
        Dim u = UpdateInfo()
        Return Xml(New XElement("reponse",
            New XElement("licence", If(cle, "")), New XElement("email", u("email")),
            New XElement("message", "Licence refusée : clé inconnue ou non valide."),
            New XElement("date", Date.Today.ToString("yyyy-MM-dd", Inv)), New XElement("emailhost", ""),
            New XElement("sms", 0), New XElement("fichier", ""), New XElement("version", u("version")),
            New XElement("activation", -1), New XElement("typelicence", 0), New XElement("day", 0)))
    End Function

    ' frmPreference.Actions.vb BtnGetUser (scoring=0/1) and ClassVelriNix.isPatientHaveQuestionnaire (user=idadmin|login).
    Function GetUser(idadmin As String, scoring As String, user As String) As String
        Dim mine = Records("users.txt").Where(Function(r) r(0) = If(idadmin, "")).ToList()
        If user IsNot Nothing Then
            If mine.Count = 0 Then Return "-1"
            Dim login As String = user.Substring(user.IndexOf("|"c) + 1)
            Dim u = mine.FirstOrDefault(Function(r) r(1) = login)
            Return If(u Is Nothing, "0", u(2))
        End If
        Dim wanted As String = If(scoring = "1", "1", "2")
        Return String.Join("|", mine.Where(Function(r) r(2) = wanted).Select(Function(r) r(1)))
    End Function

    ' GetXML.Scores → My Documents\results.xml → LoadDataSetXMLDataSample / cotations.
    Function Scores(login As String) As String
        login = login.Substring(login.IndexOf("|"c) + 1) ' the program asks for idadmin|login, as for getUser.php
        Dim rows = Records("scores.txt").Where(Function(r) r(0) = login) _
            .OrderBy(Function(r) CInt(r(2))).ThenBy(Function(r) CInt(r(3))).ToList()
        If rows.Count = 0 Then Throw New HttpError(404, "no results for this login")
        Dim root As New XElement("results", New XElement("passation", New XElement("login", login),
                                                         New XElement("date", rows.Max(Function(r) r(1)))))
        For Each r In rows
            root.Add(New XElement("reponse", New XElement("questionnaire", r(2)), New XElement("question", r(3)),
                                  New XElement("valeur", r(4))))
        Next
        Return Xml(root)
    End Function

    Function Unbase64(s As String) As String
        Try
            Return Encoding.UTF8.GetString(Convert.FromBase64String(s))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ' CalDokiliko.request: only "patients" (firstname, lastname) is read; begin and end are dates, both included.
    Function Dokiliko(q As Specialized.NameValueCollection, login As String, password As String) As String
        Dim acc = Records("accounts.txt").FirstOrDefault(Function(r) r(0) = "dokiliko" AndAlso r.Length >= 5 AndAlso
            r(1) = q("doctorId") AndAlso r(2) = q("practiceId") AndAlso r(3) = Unbase64(login) AndAlso r(4) = Unbase64(password))
        If acc Is Nothing Then Throw New HttpError(401, "{""error"":""unauthorized""}")
        Dim b, e As Date
        If Not Date.TryParseExact(q("begin"), "yyyy-MM-dd", Inv, DateTimeStyles.None, b) OrElse
           Not Date.TryParseExact(q("end"), "yyyy-MM-dd", Inv, DateTimeStyles.None, e) Then Throw New HttpError(400, "{""error"":""bad dates""}")
        Dim items As New List(Of String)
        For Each a In Appointments().Where(Function(x) x.Item1.Date >= b AndAlso x.Item1.Date <= e)
            items.Add("{""firstname"":" & Js(a.Item4) & ",""lastname"":" & Js(a.Item3) & ",""start"":" & Js(a.Item1.ToString("s", Inv)) &
                      ",""end"":" & Js(a.Item2.ToString("s", Inv)) & "}")
        Next
        Return "{""doctorId"":" & Js(q("doctorId")) & ",""practiceId"":" & Js(q("practiceId")) & ",""begin"":" & Js(q("begin")) &
               ",""end"":" & Js(q("end")) & ",""patients"":[" & String.Join(",", items) & "]}"
    End Function

    Function Js(s As String) As String
        Return """" & s.Replace("\", "\\").Replace("""", "\""") & """"
    End Function

    ' CalClicRDV.geteventClicRDV: every <text> is read; start/end come as "yyyy-MM-d H:m:s" (not padded).
    Function ClicRDV(groupid As String, q As Specialized.NameValueCollection, authorization As String) As String
        Dim cred As String = If(authorization IsNot Nothing AndAlso authorization.StartsWith("Basic "), Unbase64(authorization.Substring(6)), Nothing)
        Dim acc = Records("accounts.txt").FirstOrDefault(Function(r) r(0) = "clicrdv" AndAlso r.Length >= 6 AndAlso
            r(1) = groupid AndAlso r(2) = q("calendar_id") AndAlso r(3) = q("apikey") AndAlso r(4) & ":" & r(5) = cred)
        If acc Is Nothing Then Throw New HttpError(401, "unauthorized")
        Dim fmts As String() = {"yyyy-M-d H:m:s", "yyyy-M-d"}
        Dim s, e As Date
        If Not Date.TryParseExact(q("start"), fmts, Inv, DateTimeStyles.None, s) OrElse
           Not Date.TryParseExact(q("end"), fmts, Inv, DateTimeStyles.None, e) Then Throw New HttpError(400, "bad dates")
        Dim root As New XElement("vevents")
        For Each a In Appointments().Where(Function(x) x.Item1 >= s AndAlso x.Item1 <= e)
            root.Add(New XElement("vevent", New XElement("text", a.Item3 & " " & a.Item4),
                                  New XElement("start", a.Item1.ToString("yyyy-MM-dd HH:mm:ss", Inv)),
                                  New XElement("end", a.Item2.ToString("yyyy-MM-dd HH:mm:ss", Inv))))
        Next
        Return Xml(root)
    End Function

    ' ---------------------------------------------------------------- SMTP

    ' The certificate is made on the first start and kept beside the server (VelriNixServer.pfx), with its public
    ' part in VelriNixServer.crt (PEM), so that it is trusted once: cert-sync --user VelriNixServer.crt
    Function MakeCertificate() As X509Certificate2
        Dim pfx As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VelriNixServer.pfx")
        If File.Exists(pfx) Then Return New X509Certificate2(pfx, "stand-in")
        Dim rsa As New RSACryptoServiceProvider(2048)
        Dim b As New Mono.Security.X509.X509CertificateBuilder(3)
        b.SerialNumber = BitConverter.GetBytes(Date.UtcNow.Ticks)
        b.IssuerName = "CN=127.0.0.1"
        b.SubjectName = "CN=127.0.0.1"
        b.NotBefore = Date.UtcNow.AddDays(-1)
        b.NotAfter = Date.UtcNow.AddYears(10)
        b.SubjectPublicKey = rsa
        Dim p12 As New Mono.Security.X509.PKCS12()
        p12.Password = "stand-in"
        p12.AddCertificate(New Mono.Security.X509.X509Certificate(b.Sign(rsa)))
        p12.AddPkcs8ShroudedKeyBag(rsa)
        Dim bytes As Byte() = p12.GetBytes()
        Dim c As New X509Certificate2(bytes, "stand-in")
        File.WriteAllText(Path.ChangeExtension(pfx, ".crt"), "-----BEGIN CERTIFICATE-----" & vbLf &
            Convert.ToBase64String(c.RawData, Base64FormattingOptions.InsertLineBreaks) & vbLf & "-----END CERTIFICATE-----" & vbLf)
        File.WriteAllBytes(pfx, bytes)
        Return c
    End Function

    Sub SmtpSession(client As TcpClient)
        Dim stream As Stream = client.GetStream()
        Dim r As New StreamReader(stream, Latin1)
        Dim w As New StreamWriter(stream, Latin1) With {.NewLine = vbCrLf, .AutoFlush = True}
        Dim tls As Boolean = False
        Dim from As String = "", rcpt As New List(Of String), authUser As String = ""
        Try
            w.WriteLine("220 127.0.0.1 ESMTP VelriNix stand-in")
            Do
                Dim line As String = r.ReadLine()
                If line Is Nothing Then Exit Do
                Dim verb As String = line.Split(" "c)(0).ToUpperInvariant()
                Dim arg As String = If(line.Length > verb.Length, line.Substring(verb.Length + 1).Trim(), "")
                Select Case verb
                    Case "EHLO"
                        w.WriteLine("250-127.0.0.1")
                        If Not tls Then w.WriteLine("250-STARTTLS")
                        w.WriteLine("250 AUTH LOGIN PLAIN")
                    Case "HELO"
                        w.WriteLine("250 127.0.0.1")
                    Case "STARTTLS"
                        w.WriteLine("220 Ready to start TLS")
                        Dim ssl As New SslStream(stream, False)
                        ssl.AuthenticateAsServer(cert, False, SslProtocols.Tls Or SslProtocols.Tls11 Or SslProtocols.Tls12, False)
                        stream = ssl
                        r = New StreamReader(stream, Latin1)
                        w = New StreamWriter(stream, Latin1) With {.NewLine = vbCrLf, .AutoFlush = True}
                        tls = True
                    Case "AUTH"
                        Dim a As String() = arg.Split(" "c)
                        If a(0).ToUpperInvariant() = "PLAIN" Then
                            If a.Length < 2 Then w.WriteLine("334 ") : a = {"PLAIN", r.ReadLine()}
                            authUser = Unbase64(a(1)).Split(ChrW(0))(1)
                        ElseIf a(0).ToUpperInvariant() = "LOGIN" Then
                            If a.Length < 2 Then w.WriteLine("334 VXNlcm5hbWU6") : a = {"LOGIN", r.ReadLine()}
                            authUser = Unbase64(a(1))
                            w.WriteLine("334 UGFzc3dvcmQ6")
                            r.ReadLine()
                        Else
                            w.WriteLine("504 Unrecognized authentication type") : Continue Do
                        End If
                        w.WriteLine("235 Authentication succeeded")
                    Case "MAIL"
                        from = arg.Substring(arg.IndexOf(":"c) + 1).Trim()
                        rcpt.Clear()
                        w.WriteLine("250 OK")
                    Case "RCPT"
                        rcpt.Add(arg.Substring(arg.IndexOf(":"c) + 1).Trim())
                        w.WriteLine("250 OK")
                    Case "DATA"
                        w.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                        Dim sb As New StringBuilder()
                        sb.Append("X-Envelope-From: " & from & vbCrLf & "X-Envelope-To: " & String.Join(", ", rcpt) & vbCrLf &
                                  "X-Auth-User: " & authUser & vbCrLf)
                        Do
                            Dim l As String = r.ReadLine()
                            If l Is Nothing OrElse l = "." Then Exit Do
                            sb.Append(If(l.StartsWith("."), l.Substring(1), l) & vbCrLf)
                        Loop
                        Dim name As String = Path.Combine(mailDir, Date.Now.ToString("yyyyMMdd-HHmmss-fff", Inv) & "-" & Interlocked.Increment(mailCount) & ".eml")
                        File.WriteAllText(name & ".tmp", sb.ToString(), Latin1)
                        File.Move(name & ".tmp", name)
                        Console.Error.WriteLine("SMTP mail from " & from & " to " & String.Join(", ", rcpt) & " -> " & name)
                        w.WriteLine("250 OK queued as " & Path.GetFileName(name))
                    Case "RSET"
                        from = "" : rcpt.Clear()
                        w.WriteLine("250 OK")
                    Case "NOOP"
                        w.WriteLine("250 OK")
                    Case "QUIT"
                        w.WriteLine("221 Bye")
                        Exit Do
                    Case Else
                        w.WriteLine("502 Command not implemented")
                End Select
            Loop
        Catch ex As Exception
            Console.Error.WriteLine("SMTP session error: " & ex.Message)
        Finally
            client.Close()
        End Try
    End Sub

End Module
