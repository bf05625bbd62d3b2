''' <summary>
''' Checks a web server for a newer release and can download and start its installer. On load,
''' recupereInfoOnLine fetches update.php from the configured site and reads the email, site,
''' version, message and major elements into shared fields. It also builds the installer path in the
''' user's Documents folder from that version. On failure it shows an unavailable message, disables
''' the download button and sets the version to the installed one. The load handler then compares
''' the versions to enable the download button and choose the info page the browser shows. btnNext
''' downloads from the url field to setupFileName, exits the application and starts the installer.
''' </summary>
Public Class velrinix_update
    Dim url As String = ClassVelriNix.maj_velrinix
    Public Shared setupFileName As String = ""
    Public Shared email_ As String
    Public Shared url_ As String
    Public Shared version_ As String
    Public Shared attention_ As String
    Public Shared message_ As String

    Private Sub velrinix_update_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' On failure the lookup has already set the labels and disabled the button, so nothing
        ' more is done here.
        If recupereInfoOnLine() = False Then
            Exit Sub
        End If
        Dim adresse As String = ""
        TextBox_remarque.Text = "Remarque : l'utilisation de ce logiciel est soumise à l'acceptation du contrat de licence de logiciel fourni avec le logiciel de mise à jour."
        ' Any difference in the text counts as an update, whether the server version is higher or
        ' lower. For example, "2.1" against "2.0" enables the download.
        If version_ <> ClassVelriNix.Version Then
            Label1.Text = "Un nouvelle mise à jour est disponible."
            Label2.Text = "Version installée : " & ClassVelriNix.Version & ", dernière version : " & version_ & "."
            btnNext.Enabled = True
            adresse = ClassVelriNix.updateinfo
        Else
            Label1.Text = "Cette version est la version actuelle."
            Label2.Text = "Version actuelle : " & My.Settings.Version
            btnNext.Enabled = False
            adresse = ClassVelriNix.info
        End If
        Try
            ' The Uri constructor throws on an empty or malformed address, and the browser is then
            ' hidden.
            WebBrowser1.Navigate(New Uri(adresse))
        Catch ex As UriFormatException
            WebBrowser1.Visible = False
        End Try
    End Sub

    Private Function recupereInfoOnLine() As Boolean
        Dim site_ As String = ""
        Dim url As String = ClassVelriNix.siteweb & "update.php"
        Try
            Dim webRequest As System.Net.HttpWebRequest
            webRequest = DirectCast(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
            webRequest.Credentials = System.Net.CredentialCache.DefaultCredentials
            ' proxy
            If My.Settings.noproxy = True Then
                webRequest.Proxy = Nothing
            End If
            ' Envoi de la requete et recepetion de la reponse
            Dim strReponse As String = ""
            Using webResponse As System.Net.HttpWebResponse = DirectCast(webRequest.GetResponse(), System.Net.HttpWebResponse)
                Dim mystream As System.IO.Stream = webResponse.GetResponseStream
                Using sr As New System.IO.StreamReader(mystream)
                    strReponse = sr.ReadToEnd()
                End Using
            End Using
            'Création d'un  flux XmlTextReader avec la chaine obtenue par le serveur ci dessous
            Dim xtr = New Xml.XmlTextReader(New System.IO.StringReader(strReponse))
            xtr.XmlResolver = Nothing
            ' Elements are matched by name at any depth. A later element with the same name
            ' overwrites the earlier value.
            While xtr.Read()
                If xtr.Name = "email" Then email_ = xtr.ReadString()
                If xtr.Name = "site" Then url_ = xtr.ReadString()
                If xtr.Name = "version" Then version_ = xtr.ReadString()
                If xtr.Name = "message" Then message_ = xtr.ReadString()
                If xtr.Name = "major" Then attention_ = xtr.ReadString()
            End While
            xtr.Close()
            ' GetFileName keeps only the last path part, so the installer always lands directly in
            ' Documents. For example, version "3.2" gives Documents\SetupVelriNix_3.2.exe.
            setupFileName = System.IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, System.IO.Path.GetFileName("SetupVelriNix_" & version_ & ".exe"))
            Console.WriteLine(email_ & "/" & url_ & "/" & version_ & "/" & message_ & " /" & attention_)
            Return True
        Catch ex As Exception
            ClassVelriNix.ServeurOnLine = False
            WebBrowser1.Visible = False
            Label1.Text = "Le serveur est momentanément indisponible."
            Label2.Text = "Veuillez réessayer plus tard ou vous connecter à la page Google+"
            btnNext.Enabled = False
            ' Setting version_ to the installed version means later checks see no update.
            email_ = ""
            url_ = ""
            version_ = ClassVelriNix.Version
            message_ = ""
            attention_ = ""
            ClassVelriNix.log("WARNING : Connexion au serveur impossible. La mise à jour n'a pas été effectuée. Erreur : " & ex.Message)
            Return False
        End Try
    End Function


    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            ' New Uri throws when setupFileName is still empty, so an unfinished lookup ends in
            ' the error message.
            Dim unUri As Uri = New Uri(setupFileName)
            ' Mono's progress dialog for DownloadFile cannot be built (NullReferenceException): no UI there.
            My.Computer.Network.DownloadFile(url, setupFileName, "", "", Type.GetType("Mono.Runtime") Is Nothing, 100000, True, FileIO.UICancelOption.ThrowException)
            langue.message("108", vbExclamation)
            btnNext.Enabled = False
            ' The update flag is set before the application exits and the installer is started.
            ClassVelriNix.VelriNix_maj = True
            Application.Exit()
            Process.Start(setupFileName)

        Catch ex As Exception
            langue.message("109", MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            ' Any failure to open the download page is ignored.
            Process.Start(ClassVelriNix.UrlDownload)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Closes the form without downloading anything.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
