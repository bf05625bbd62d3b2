Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Text
Imports System.IO

Public Class velrinix


    Public Shared licence As String
    Public Shared emailSupport As String
    Public Shared message_site As String
    Public Shared dLimite As Date
    Public Shared emailHost As String
    Public Shared identifiantWeb As String
    Public Shared version As String
    Public Shared typeLicence As Integer
    Public Shared licenceCode As String
    Public Shared licenceActivation As Integer = -1
    Public Shared jours_online As Integer = -1
    Public Shared msgNetwork As String

    Public Sub New()

    End Sub

    Public Shared Function licenceStatus() As Boolean

        Dim status As Boolean
        Dim onLine As Boolean

        ' Si le déclencheur de mode OFF est activé
        If ClassVelriNix.offlineActionOnly Then

            ' On applique la licence hors ligne
            status = LicenceVelrinix()

            ' On active le logiciel
            velrinix.Activate(status)

            Return status

        Else

            ' Déclaration variable pour récupéer le serial
            Dim SerialNumber1 As String

            ' Récupération du serial de la machine actuelle avec le module "ComputerID"
            SerialNumber1 = SystemSerialNumber()

            ' On récupére la cléf stocker en local
            If My.Settings.Cle = SerialNumber1 Then

                ' Activation et validation de la licence en mode Hors-ligne
                status = licenceOffline()

                ' On active le logiciel
                velrinix.Activate(status)

                Return status

            End If

            ' Vérification de la connexion du poste : Online: True ; Offline: False
            If My.Computer.Network.IsAvailable Then
                onLine = isConnecAvailable()
            Else
                onLine = False
            End If

            If onLine Then

                ' Activation et validation de la licence
                status = licenceOnline()

                ' On active le logiciel
                velrinix.Activate(status)

                ' On valide l'activation
                If status Then
                    licenceActivated()
                End If

                Return status

            Else

                ' Activation et validation de la licence
                status = licenceOffline()

                ' On active le logiciel
                velrinix.Activate(status)

                ' On valide l'activation
                Return status

            End If

        End If

    End Function

    Public Shared Function ActivationTelephone(ByVal UID As String, ByVal codeActivation As String) As Boolean

        Dim activation As Boolean
        Dim codeNEC8 As String
        Dim monpc As New ComputerID

        Try


            ' On génére le code NEC8 correspondant à la clé et l'email
            codeNEC8 = enigma.EncodingLicence(UID, ("LICENCE_SALT" & My.Settings.emailclient))
            codeNEC8 = UCase(monpc.getMD5Hash(codeNEC8))

            ' Test pour voir si la clé 
            My.Settings.Cle = UID

            ' On compare le code entrée et le code NEC8
            If codeNEC8 = codeActivation Then

                ' On enregistre le vrai code NEC8
                My.Settings.CodeLicence = enigma.Encoding(codeActivation)

                ' On le mettre en place la date de péremption
                If ClassVelriNix.offlineActionOnly Then
                    ' On mets en place la date sans avoir une activation d'internet
                    activation = True
                Else
                    ' On le mettre en place la date de péremption avec une activation par internet
                    activation = ManuelActivation()
                End If

            Else
                activation = False
            End If

        Catch ex As Exception
            ClassVelriNix.log("Echec de l'activation Manuelle : " & ex.Message)
            activation = False

        End Try

        Return activation

    End Function

    Public Shared Function LicenceVelrinix() As Boolean

        Dim SerialNumber1 As String
        Dim monpc As New ComputerID
        Dim Key As String
        Dim Key2 As String


        Try

            ' Récupération du serial de la machine actuelle avec le module "ComputerID"
            SerialNumber1 = SystemSerialNumber()

            ' Code de cryptage unique
            Key = enigma.EncodingLicence(SerialNumber1, ("LICENCE_SALT" & My.Settings.emailclient))
            ' la clef de la machine actuelle en clair  
            Key2 = UCase(monpc.getMD5Hash(Key))


            ' si le fichier license ou la mémoire flash usb contient la même clé que la machine
            If Key2 = enigma.Decoding(My.Settings.CodeLicence) Then


                Return True

            Else
                Return False
            End If


        Catch ex As Exception

            MsgBox("La licence du logiciel n'est pas ou plus valide.", MsgBoxStyle.Critical, "Licnce")

            Return False

        End Try


    End Function

    Private Shared Function ManuelActivation() As Boolean

        Try
            Dim DateExpiration As Date = DateTime.Today
            ' On rajoute une date dans 100 pour la durée de la licence
            DateExpiration = DateExpiration.AddYears(100)

            ' Type de licence
            My.Settings.typeLicence = "1"
            velrinix.licenceActivation = 1
            My.Settings.dLimite = enigma.Encoding(DateExpiration)

            ' On valide l'activation
            licenceActivated()

            ' On valide l'actvation -- > sert à réinitialiser le message d'avertissement
            Dim licenceValider As Boolean
            ' Il faut vérifier si la licence est valide malgrès qu'il n'y ait pas d'internet
            licenceValider = licenceOffline()

            ' On active le logiciel
            velrinix.Activate(licenceValider)

            ' On entre une estimation de date
            Return licenceValider

        Catch ex As Exception
            ClassVelriNix.log("Echec de l'activation : " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fonction pour activer la licence en ligne
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function licenceActivatingOnline() As Boolean

        ' Test pour savoir si la mise à jour s'est activée
        Dim etatOnline As Boolean

        ' On effectue la requete de mise à jour de licence
        If Not ClassVelriNix.offlineActionOnly Then
            updateLicence()
        End If

        ' On valide l'activation
        licenceActivated()

        ' Il faut vérifier si la licence est valide malgrès qu'il n'y ait pas d'internet
        etatOnline = licenceOnline()

        ' On active le logiciel
        velrinix.Activate(etatOnline)

        Return etatOnline

    End Function

    ''' <summary>
    ''' Valide l' activation'en ligne
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub updateLicence()

        Dim urlLicence As String

        Try

            ' La demande d'activation s'effectue sur le site
            urlLicence = ClassVelriNix.ActivationLicenceURL & My.Settings.Cle
            Console.WriteLine(urlLicence)

            ' Demande de documents par http
            Dim req1 As Net.HttpWebRequest
            req1 = CType(Net.WebRequest.Create(urlLicence), Net.HttpWebRequest)

            ' Authentification
            req1.Credentials = Net.CredentialCache.DefaultCredentials

            ' On peut avoir besoin de n'utiliser aucun proxy
            If My.Settings.noproxy Then
                req1.Proxy = Nothing
            End If

            ' Lecture de la réponse
            Dim resp1 As Net.HttpWebResponse
            resp1 = req1.GetResponse
            resp1.Close()

        Catch ex As Exception

            ClassVelriNix.log("La licence ne peut pas être activée en ligne (Problème de connexion)")

            MsgBox("VelriNix ne peut pas se connecter. Vérifiez qu'aucun programme ne bloque l'accès à Internet pour VelriNix (malware, spyware, anti-virus, firewall)." & Chr(13) & Chr(10) & "Essayez de vous connecter sans proxy. Si le problème persiste, vous devrez changer le mode d'activation.", MsgBoxStyle.Critical, "Accès au serveur de licence impossible")

        End Try

    End Sub

    Private Shared Sub Activate(ByVal valeur As Boolean)

        Dim compteur As Integer
        Dim valeurChemin As String

        If valeur Then

            ' Activer 
            ClassVelriNix.IsPrntInstall = True

            ' On mets à jour le statuts de la licence
            frmMain.displaylabel()

            ' On vérifie si le message du serveur et vide
            If message_site = "" Then

                ' Message par défaut
                If My.Settings.CheminAcces <> "" Then
                    valeurChemin = enigma.Decoding(My.Settings.CheminAcces)
                    frmMain.Message456.Text = valeurChemin
                Else
                    frmMain.Message456.Text = "Aucune base sélectionnée"
                    frmMain.Message456.Image = My.Resources.warningORc
                End If

            Else

                ' Remplacer par le message du serveur
                frmMain.Message456.Text = message_site

            End If

            ' On personnalise la couleur
            frmMain.Message456.BackColor = frmMain.Backup_label.BackColor

            ' On remet à niveau l'utilisateur suivant son licence

            ' On vérifie si c'est un utilisateur avancé
            For compteur = 0 To UBound(ClassVelriNix.GodMod)

                ' On cherche l'utilisateur
                If ClassVelriNix.GodMod(compteur) = My.Settings.emailclient Then
                    ClassVelriNix.AdvancedUser = True
                    ClassVelriNix.vuDSM = True
                End If

            Next

            ' On auto-valide les questionnaires
            ClassVelriNix.AccesQuestionnaires = True


        Else

            ' Désactiver 
            ClassVelriNix.IsPrntInstall = False

            ClearSettingsLicence()

            ' On mets à jour le statuts de la licence
            frmMain.displaylabel()

            frmMain.Message456.Text = "[ VelriNix n'est pas activé ]"
            frmMain.Message456.BackColor = Color.Red
            frmMain.Message456.Image = My.Resources.ma

            ' On enlève les droits VIP
            ClassVelriNix.AdvancedUser = False
            ClassVelriNix.vuDSM = False

            ' Pas d'accès aux questionnaires
            ClassVelriNix.AccesQuestionnaires = False


        End If


    End Sub

    ''' <summary>
    ''' Sauvegarde les variables de licence dans le fichier de config 
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Sub SaveSettings()

        My.Settings.Cle = licence
        My.Settings.email = emailSupport
        My.Settings.dLimite = enigma.Encoding(dLimite)
        If emailHost <> "" Then My.Settings.emailclient = emailHost
        My.Settings.identifiantWeb = identifiantWeb
        My.Settings.Version = version
        My.Settings.licenceActivation = licenceActivation
        My.Settings.typeLicence = typeLicence

        ' Sauvegarde des variables dans le fichier XML
        My.Settings.Save()

    End Sub

    Private Shared Function isConnecAvailable() As Boolean


        Dim urlLicence As String

        Try

            ' La demande d'activation doit être mise à jour online sur le site
            urlLicence = ClassVelriNix.licenceURL & My.Settings.Cle

            ' Récupération des données
            'Http is a supported named protocol
            Dim req As Net.HttpWebRequest
            req = CType(Net.WebRequest.Create(urlLicence), Net.HttpWebRequest)

            ' Authentification
            req.Credentials = Net.CredentialCache.DefaultCredentials

            ' On peut avoir besoin de n'utiliser aucun proxy
            If My.Settings.noproxy Then
                req.Proxy = Nothing
            End If


            Dim resp As Net.HttpWebResponse
            resp = req.GetResponse
            ' On récupére la response sous forme de STREAM
            Dim data As Stream = resp.GetResponseStream
            ' Lecture du Stream
            Dim reader As New StreamReader(data)
            Dim text As String = reader.ReadToEnd()

            Return True

        Catch ex As Exception

            ClassVelriNix.log("Connexion Impossible, Socket, Proxy ou pas de réseau.")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Récupère les informations et dates de licence en ligne
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetLicenceInformations() As Boolean

        Dim url As String

        url = ""

        Dim urlLicence As String

        ' La demande d'activation doit être mise à jour online sur le site
        urlLicence = ClassVelriNix.licenceURL & My.Settings.Cle

        Try
            ' Récupération des données
            'Http is a supported named protocol
            Dim req As Net.HttpWebRequest
            req = CType(Net.WebRequest.Create(urlLicence), Net.HttpWebRequest)

            ' Authentification
            req.Credentials = Net.CredentialCache.DefaultCredentials

            ' On peut avoir besoin de n'utiliser aucun proxy
            If My.Settings.noproxy Then
                req.Proxy = Nothing
            End If

            Dim resp As Net.HttpWebResponse
            resp = req.GetResponse

            ' On récupére la response sous forme de STREAM
            Dim data As Stream = resp.GetResponseStream

            ' Lecture du Stream
            Dim reader As New StreamReader(data)
            Dim text As String = reader.ReadToEnd()

            Console.WriteLine(urlLicence)
            Console.WriteLine(text)

            ' Création du lecteur de structure
            Dim reader2 As New XmlTextReader(New System.IO.StringReader(text))
            reader2.XmlResolver = Nothing

            ' Lecture du fichier de licence du serveur
            While reader2.Read()
                ' Lecture des informations des variables externes

                If reader2.Name = "licence" Then
                    licence = reader2.ReadString
                End If

                If reader2.Name = "email" Then
                    emailSupport = reader2.ReadString
                End If

                If reader2.Name = "message" Then
                    message_site = reader2.ReadString
                End If

                Try
                    If reader2.Name = "date" Then
                        dLimite = CDate(reader2.ReadString)
                    End If
                Catch ex As Exception
                    dLimite = DateTime.Today
                End Try

                If reader2.Name = "emailhost" Then
                    emailHost = reader2.ReadString
                End If

                If reader2.Name = "sms" Then
                    ClassVelriNix.Credit_sms = CInt(reader2.ReadString)
                End If

                If reader2.Name = "fichier" Then
                    identifiantWeb = reader2.ReadString
                End If

                If reader2.Name = "version" Then
                    version = reader2.ReadString
                End If

                If reader2.Name = "activation" Then
                    licenceActivation = CInt(reader2.ReadString)
                End If

                If reader2.Name = "typelicence" Then
                    typeLicence = CInt(reader2.ReadString)
                End If

                If reader2.Name = "day" Then
                    jours_online = CInt(reader2.ReadString)
                End If

            End While

            ' Fermeture
            reader2.Close()

            ' On affecte le nom du fichier
            ClassVelriNix.ftp_file = identifiantWeb

            ' Sauvegarde des valeur
            SaveSettings()

        Catch ex As Exception

            ClassVelriNix.log("La fonction GetInformation a échoué : " & ex.Message)

            ' On mets le serveur offline
            ClassVelriNix.ServeurOnLine = False

            ' On vérifie pour un valider une liscence en mode Offline
            If licenceOffline() Then
                Return True
            Else
                Return False
            End If

        End Try

        ' On mets le serveur online
        ClassVelriNix.ServeurOnLine = True

        Return True

    End Function

    Private Shared Sub ClearSettingsLicence()

        ' On enlève les infos de licence en cas d'erreur
        My.Settings.dLimite = ""
        My.Settings.typeLicence = ""
        My.Settings.licenceActivation = 0
        My.Settings.identifiantWeb = ""
        My.Settings.Cle = ""
        ClassVelriNix.IsPrntInstall = False

        ' Sauvegarde final dans le fichier XML
        My.Settings.Save()

    End Sub

    Private Shared Function licenceOnline() As Boolean

        Dim licence As Boolean

        ' Récupération informations du serveur de licence
        licence = GetLicenceInformations()

        ' S'il y a une erreur de téléchargement donc absenece blocage de connexion 
        If licence = False Then
            Return False
        End If

        ' On vérifie si la licence est
        If jours_online > 0 And licenceActivation >= 0 Then

        Else
            ClearSettingsLicence()
            Return False
        End If

        Return True

    End Function

    Public Shared Function getDayRemain() As Integer

        Dim NumDays As Integer
        Dim DateAction As Date
        Dim DateExpiration As Date

        ' On lit la date actuelle
        DateAction = DateTime.Today

        Try
            ' On lit la date d'expiration dans le fichier config.set
            DateExpiration = CDate(enigma.Decoding(My.Settings.dLimite))

        Catch ex As Exception
            Return -1
        End Try

        ' On vérifie si la jour est sup à zéro
        NumDays = DateDiff(DateInterval.Day, DateAction, DateExpiration, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

        Return NumDays

    End Function

    Private Shared Function licenceOffline() As Boolean

        Dim NumDays As Integer
        Dim DateAction As Date
        Dim DateExpiration As Date

        ' On lit la date actuelle
        DateAction = DateTime.Today

        Try
            ' On lit la date d'expiration dans le fichier config.set
            DateExpiration = CDate(enigma.Decoding(My.Settings.dLimite))

        Catch ex As Exception
            Return False
        End Try

        ' On vérifie si la jour est sup à zéro
        NumDays = DateDiff(DateInterval.Day, DateAction, DateExpiration, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        If NumDays > 0 And My.Settings.licenceActivation >= 0 Then

            ' On vérfie si la date d'activration de la clé valide cette machine
            If isActivationUID() Then

                ' On mets la variable de session à la mêmme date que dans config.set
                jours_online = NumDays
                licenceActivation = My.Settings.licenceActivation

                ' La licence est valide
                Return True

            Else

                ClassVelriNix.log("Le logiciel n'a jamais été activé sur cette machine (UID).")
                ClearSettingsLicence()
                Return False

            End If

        Else
            ClassVelriNix.log("Votre licence a expirée depuis " & Math.Abs(NumDays) & "jour(s).")
            ClearSettingsLicence()
            Return False
        End If

    End Function

    Public Shared Sub licenceActivated()

        ' On lit la clé de la machine
        Dim Key1 As String = SystemSerialNumber()

        ' On valide la validation
        My.Settings.activate = Key1

    End Sub

    Public Shared Function isActivationUID() As Boolean

        ' On lit la clé de la machine
        Dim Key1 As String = SystemSerialNumber()

        Try
            If My.Settings.activate = Key1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try


    End Function

    Public Shared Function SystemSerialNumber() As String

        ' Déclaration de variables
        Dim SerialNumber, Cpu, GUID, Motherboard, volumeSerial As String
        Dim monpc As New ComputerID
        ' Récupération de diférents composants systéme via les dll système
        Cpu = monpc.GetProcessorId()
        volumeSerial = monpc.GetVolumeSerial("C")
        Motherboard = monpc.GetMotherBoardID()

        ' Génération d'un GUID ID Machine pour la simplicité d'un serial unique sur les gros projets système
        GUID = "00045"
        ' 'Génération final du serial 
        SerialNumber = UCase(monpc.getMD5Hash(Cpu & volumeSerial & Motherboard & GUID))

        ' On retourne le SerialNumber
        Return SerialNumber
    End Function


End Class
