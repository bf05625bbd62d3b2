Imports System.IO
Imports Ionic
Imports System.Data.OleDb
Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data
Imports Newtonsoft.Json



''' <summary>
''' Holds the application's shared state and helper routines in one class with no instance members
''' other than IsClientUseDSM. It builds the service URLs from My.Settings and appends log lines to
''' a file in the user's application data folder. It builds the Jet connection string and switches
''' the database path between mdb and vcb, passing the path through enigma.Decoding and
''' enigma.Encoding on every read and write. It also keeps cheque-deposit references in settings,
''' and provides a digit-keyed character-shift cipher, reversible accent escaping and phone and text
''' cleaning. Shared fields are initialized in textual order, so every URL built from siteweb or
''' urlQuestionnaire must stay below those two fields.
''' </summary>
Public Class ClassVelriNix


#Region "Version logiciel"
    ' Emprise de VelriNix
    ' Fichiers | Procedures | lignes
    '             (hors forms)
    '      45            47       9227
    '         (hors forms)    (forms inclus)
    '             (hors forms)
    '      87            185     24873
    '               (hors forms)    (forms inclus)

    ' 8 Juin 2015 = Version 8.0
    ' 14 Juin 2015 = Version 8.1
    ' 30 Juin 2015 = Version 8.2
    ' 23 janvier 2016 = Version 8.3
    ' 27 février 2016 = Version 8.4 V2
    ' 25 novembre 2016 = Version 9.0 V1
    ' 22 octobre 2017 = Version 9.0 V2
    ' 25 novembre 2017 = Version 9.1 V1 Passage en framework .net 4.5
    ' janvier 2018 Version 9.1 V
    ' février 2018   Version 9.2 
    ' version 9.2 =  IA 398
    ' version 10.0 août 2018
    Public Shared filename_autoZip As String ' Le zip automatique a été effectué. Nom du fichier .gz

    Public Shared debugmode As Object = False
    ''' <summary>
    ''' Prefixed to every console line written by log, so log output shows which build produced it.
    ''' </summary>
    Public Shared Version As String = "V10.0"
    Public Shared ServeurOnLine As Boolean = True
    Public Shared GodMod As String() = {"admin.dev@mail.example"}
    ''' <summary>
    ''' Controls both Mailslog, which writes nothing unless this is True, and the warning popup in
    ''' log.
    ''' </summary>
    Public Shared AdvancedUser As Boolean = False
    Public Shared vuDSM As Boolean = False

    Public Shared AccessYoutube As Boolean = True ' Visualisation des videos yotube ?
    ''' <summary>
    ''' Set to False by informationServeurOffline, and stays False for the rest of the session
    ''' because the field is shared.
    ''' </summary>
    Public Shared AccesQuestionnaires As Boolean = True  ' Acces aux questionnaires en ligne ?
    Public Shared offlineActionOnly As Boolean = False  ' Anciennement DemoMode => Remplace cErase
    ' Demo Mode devient offlineActionOnly pour conserver un acces hors ligne à I.A et agenda
#End Region

#Region "Etat logiciel"
    ' 0 = non valide 7 = valider 1 =
    ' 1 année
    ' 2 = permanent
    ' Version liberale : 40
    ' Version PRO + Tablette : 65
    ' Version Académique 2 logins 40 géré dans PHP
    ' Version Académique 3 logins 65 géré dans PHP

#End Region


#Region "ULR DE VELRINIX"

    ' Site dynamique VelriNix (marketing)
    Public Shared siteweb As String = My.Settings.siteweb

    ' Questionnaire
    Public Shared urlQuestionnaire As String = My.Settings.urlQuestionnaire  ' Requetes pour les questionnaires

    ''' <summary>
    ''' These addresses end in a query parameter such as "cle=" or "user=", so callers must append
    ''' the value themselves. They are computed once at type initialization, so a later change to
    ''' siteweb does not reach them.
    ''' </summary>
    Public Shared ActivationLicenceURL As String = siteweb & "activation.php?cle="
    Public Shared urlFAQ As String = "http://www.logiciel-cabinet.example/~velrinix/index.php?p=faq"
    Public Shared urlcgv As String = "http://www.logiciel-cabinet.example/~velrinix/index.php?p=cgv"
    Public Shared buyit As String = "http://www.logiciel-cabinet.example/~velrinix/achat.php"

    Public Shared licenceURL As String = siteweb & "request7.php?cle="
    Public Shared pinpointURL As String = siteweb & "pinpoint/geoloc.php"
    Public Shared maj_velrinix As String = siteweb & "fichier/setupVelriNix.exe"
    Public Shared sitetech As String = siteweb & "index.php?p=support"
    Public Shared UrlDownload As String = siteweb & "index.php?p=dl"
    Public Shared Achat As String = siteweb & "velrinix_pay.php?cle="
    Public Shared forum As String = siteweb & "index.php?p=support"
    Public Shared scoringURL As String = siteweb & "scoring.php?user="
    Public Shared contactURL As String = siteweb & "index.php?p=contact"
    Public Shared updateinfo As String = siteweb & "updateInfo.php"
    Public Shared info As String = siteweb & "info.php"
    Public Shared inscriptionURL As String = siteweb & "inscription.php"
    Public Shared lostURL As String = siteweb & "cle_perduev2.php"
    Public Shared sitefaq As String = siteweb & "index.php?p=faq"

#End Region

#Region "Hyper Lien"

    Public Shared chaineYouTube As String = "http://www.youtube.com/channel/UC0000000000000000000000"

    ' Formation YouTube (debut des adresses)
    Public Shared _Formation_agenda_en_ligne = "https://youtu.be/formation01"
    ''' <summary>
    ''' These fields are declared without As and are therefore Object-typed; each holds a string
    ''' that Formation_YouTube can open.
    ''' </summary>
    Public Shared _Formation_30jours_gestionnaireFA = "https://youtu.be/formation02"
    Public Shared _Formation_gesionmanuelFA = "https://youtu.be/formation03"
    Public Shared _Formation_sauvegarde = "https://youtu.be/formation04"
    Public Shared _Formation_Documents = "https://youtu.be/formation05"
    Public Shared _Formation_questionnaire = "https://youtu.be/formation06"
    Public Shared _Formation_DSM = "https://youtu.be/formation07"
    Public Shared _Formation_gestionTypeApproche = "https://youtu.be/formation08"

    Public Shared Assistance As String = "http://www.logiciel-cabinet.example/~velrinix/index.php?p=support"
    Public Shared Boutique As String = "http://www.logiciel-cabinet.example/~velrinix/achat.php"

    ' Liens des questionnaires en ligne
    Public Shared link_passation As String = urlQuestionnaire & "questionnaires/formulaire/index.php"
    Public Shared link_questionnaire As String = urlQuestionnaire & "questionnaires/assign.php?"
    Public Shared link_passation_iphone As String = urlQuestionnaire & "questionnaires/formulaire_mobile/#index.php"
    ''' <summary>
    ''' isPatientHaveQuestionnaire appends ftp_file after "idadmin=" and then "&amp;user=" followed
    ''' by the patient id.
    ''' </summary>
    Public Shared link_getUser As String = urlQuestionnaire & "getUser.php?idadmin="

#End Region

#Region "Variables"

    ''' <summary>
    ''' Returns True as soon as the user answers Yes, even if the browser could not be started,
    ''' because that failure is only reported through langue.message. Returns False when the user
    ''' answers No.
    ''' </summary>
    Public Shared Function AcheterVelriNix() As Boolean
        If MsgBox("Votre période d'essai est terminée." & vbNewLine & "Souhaitez vous acheter le logiciel maintenant ?.",
                      MsgBoxStyle.YesNo, "Boutique") = vbYes Then
            Try
                Process.Start(Boutique)
            Catch ex As Exception
                langue.message("Impossible d'ouvrir le navigateur" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            End Try
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs only when the diagnostic setting is exactly "DSM5". It counts the patients whose first
    ''' consultation fell in the previous calendar year, then the ones with a main diagnosis or a
    ''' personality entry other than 'NS'. It returns True when the two percentages add up to at
    ''' least 1. Example: with 200 patients and 1 main diagnosis the total is 0.5 and the result is
    ''' False; with 2 it is 1.0 and the result is True.
    ''' </summary>
    Private Function IsClientUseDSM() As Boolean

        If settings.GetValue_settings("referentielDiagnostic") <> "DSM5" Then Return False

        ' check les annees précédantes
        Dim year As Integer = Date.Now.Year - 1

        Dim pc_diag_main As Double
        Dim pc_perso As Double
        Dim patientcount As String = SQL.read("select count(*) from patientnew where year(datepremconsult)=" & year)
        Dim main_diag As String = SQL.read("select count(*) from patientnew where maindiag<>'NS' and year(datepremconsult)=" & year)
        Dim perso As String = SQL.read("select count(*) from patientnew where personnalite<>'NS' and year(datepremconsult)=" & year)

        ' Needed because Double division by zero does not throw. Without it, 0/0 gives NaN, the
        ' test "NaN < 1" is False, and the function would return True.
        If CDbl(patientcount) = 0 Then Return False
        pc_diag_main = CDbl(main_diag) / CDbl(patientcount) * 100
        pc_perso = CDbl(perso) / CDbl(patientcount) * 100

        log("% maindiag = " & pc_diag_main.ToString)
        log("% personnalite = " & pc_perso.ToString)
        log("total : " & CStr(pc_perso + pc_diag_main))

        ' The threshold applies to the sum of the two percentages, not to each one separately.
        If ((pc_perso + pc_diag_main) < 1) Then Return False

        Return True

    End Function

    Public Shared Sub informationServeurOffline()
        MsgBox("Le serveur est actuellement indisponible.", MsgBoxStyle.Exclamation, "Connexion au serveur impossible")
        AccesQuestionnaires = False
    End Sub

    ''' <summary>
    ''' Appends one line to FichierMails and opens and closes the file on each call. Any IO
    ''' exception is swallowed, so a failed write never interrupts the caller.
    ''' </summary>
    Public Shared Sub Mailslog(text As String)
        If AdvancedUser = False Then Exit Sub
        Try
            Dim f As New StreamWriter(ClassVelriNix.FichierMails, True)
            f.WriteLine(text)
            f.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Process.Start hands the string to the shell, so the system's default handler opens it. A
    ''' launch failure is shown to the user rather than thrown.
    ''' </summary>
    Public Shared Sub Formation_YouTube(ByVal url As String)
        Try
            Process.Start(url)
        Catch ex As Exception
            langue.message("Impossible d'ouvrir le navigateur" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Maintenance code"

    ''' <summary>
    ''' The log call below writes to the same file whose size it reports. Once the file passes
    ''' 100000 bytes it is deleted, and the next log call creates it again, because StreamWriter in
    ''' append mode creates a missing file. There is no Return statement, so the result is the
    ''' default False.
    ''' </summary>
    Public Shared Function Maintenance_log() As Boolean
        Dim maintenant As Date = Now
        Dim index As Integer = 0

        If My.Computer.FileSystem.FileExists(FichierLog) Then
            Dim FileInfo = My.Computer.FileSystem.GetFileInfo(FichierLog)
            log("Taille : " & FileInfo.Length.ToString & " octets")
            If FileInfo.Length > 100000 Then
                My.Computer.FileSystem.DeleteFile(FichierLog)
            End If
        End If

    End Function

    ''' <summary>
    ''' Writes to the console first, with unpadded time parts, so 9h05m03s shows as "9:5:3". The
    ''' developer popup fires only for AdvancedUser and only when "warning" appears anywhere in the
    ''' text, in any letter case. The file append comes last, and its errors are ignored so that
    ''' logging can never throw.
    ''' </summary>
    Public Shared Sub log(ByVal text As String)

        Console.WriteLine("[LOG " & Version & "] " & text & " {" & Date.Now.Hour.ToString & ":" & Date.Now.Minute.ToString & ":" & Date.Now.Second.ToString & " - " & Date.Now.Millisecond.ToString & "ms}")
        If AdvancedUser Then
            ' InStr returns a 1-based position, so 0 means the substring is absent.
            If InStr(text.ToLower(), "warning", CompareMethod.Text) <> 0 Then
                MsgBox("Un Warning a été loggué dans le fichier journal !", MsgBoxStyle.Exclamation, "Développeur")
            End If
        End If
        Try
            ' The file is opened in append mode and closed on every call, so no handle stays open
            ' between calls. The cost is one file open per line.
            Dim fichier As New StreamWriter(ClassVelriNix.FichierLog, True)
            fichier.WriteLine("[" & Date.Now.Date & " - " & Date.Now.Hour.ToString & ":" & Date.Now.Minute.ToString & ":" & Date.Now.Second.ToString & "'' " & Date.Now.Millisecond.ToString & "ms] " & text)
            fichier.Close()
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Fonctions"

    ''' <summary>
    ''' Returns an empty string in two cases: when either encoded setting is empty, or when decoding
    ''' fails, in which case a message is shown first. Otherwise the decoded path and password are
    ''' placed between the two fixed Jet 4.0 fragments.
    ''' </summary>
    Public Shared Function GetStringConnexion() As String
        ' Objectif : retourne le chemin d'accés de la bdd avec le mot de passe

        Dim str_connexion As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
        Dim str_connexion2 As String = ";Persist Security Info=True;Jet OLEDB:Database Password="
        Dim clépass As String = ClassVelriNix.CleCryptage
        Try
            If My.Settings.CheminAcces <> "" And My.Settings.Acces <> "" Then
                Return str_connexion & enigma.Decoding(My.Settings.CheminAcces) & str_connexion2 & enigma.Decoding(My.Settings.Acces)
            Else
                Return ""
            End If
        Catch ex As Exception
            langue.message("Erreur dans GetStringConnexion " & ex.Message, MsgBoxStyle.Critical)
            Return ""
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' CInt on a string goes through Double and rounds half to even, so "2.5" gives 2 and "3.5"
    ''' gives 4. An empty or non-numeric string throws, and the function returns 0.
    ''' </summary>
    Public Shared Function StringToInteger(Str As String) As Integer

        Try
            Return CInt(Str)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Writes a framed header block with OS name, platform, version and UI culture through log, so
    ''' it lands in both the console and the log file.
    ''' </summary>
    Public Shared Sub getInfoSytstem()
        log("======================================================")
        log("Création du journal le " & Date.Now)
        log("OS Name : " & My.Computer.Info.OSFullName & " (" & My.Computer.Info.OSPlatform & ") Version " & My.Computer.Info.OSVersion)
        log("Culture : " & My.Computer.Info.InstalledUICulture.ToString())
        log("======================================================")
    End Sub

    ''' <summary>
    ''' Translates database-check codes 1 to 5 into French messages; any other code gets the generic
    ''' text.
    ''' </summary>
    Public Shared Function returnCodeErrorCheckBDD(ByVal codeErr As Integer) As String
        Select Case codeErr
            Case 1
                Return "Erreur dans la structure de la base Access"
            Case 2
                Return "Impossible de se connecter à la base Access"
            Case 3
                Return "Erreur dans la création de la chaine de connexion à la base Access"
            Case 4
                Return "Le fichier Access n'existe pas"
            Case 5
                Return "Erreur dans la table consultatinNew"
            Case Else
                Return "Ce code d'erreur ne figure pas dans la fonction"
        End Select
    End Function

    ''' <summary>
    ''' The user id already begins with ftp_file and "|" because of MakeIdQuestionnaire, so ftp_file
    ''' appears twice in the request URL. The GET call is synchronous. The body is compared with the
    ''' integers 0, 1 and 2, which converts the string to a number. A non-numeric body throws, lands
    ''' in the Catch, and gives label 507, the same label used for any other value or a network
    ''' failure.
    ''' </summary>
    Public Shared Function isPatientHaveQuestionnaire(ByVal patient As String) As String
        ' monsite/getUser.php?user=id-nom&idadmin
        Dim user As String = MakeIdQuestionnaire(patient)
        Dim path As String = link_getUser & ftp_file & "&user=" & user

        Dim req As Net.HttpWebRequest = Net.HttpWebRequest.Create(path)
        req.Credentials = Net.CredentialCache.DefaultCredentials

        ' Exception d'utiliser un objet proxy
        If My.Settings.noproxy Then req.Proxy = Nothing

        Try
            Dim reponse As Net.HttpWebResponse = req.GetResponse()
            Dim reponseStream As IO.Stream = reponse.GetResponseStream()
            Dim readStream As New IO.StreamReader(reponseStream)
            Dim receiveStream As String = readStream.ReadToEnd()
            reponse.Close()

            Select Case receiveStream
                Case 0
                    Return langue.label(504)
                Case 1
                    Return langue.label(505)
                Case 2
                    Return langue.label(506)
                Case Else
                    Return langue.label(507)
            End Select

        Catch ex As Exception
            Return langue.label(507)
        End Try

        Return langue.label(507)
    End Function

    Public Shared CleCryptage As String = "YOUR_API_KEY"
    Public Shared ModificationConsultation As Boolean = False
    Public Shared ModificationDetail As Boolean = False
    ''' <summary>
    ''' Empty until set elsewhere. It is the account id sent as idadmin and the prefix of every
    ''' questionnaire user id.
    ''' </summary>
    Public Shared ftp_file As String = ""
    Public Shared Credit_sms As Integer = 0


    Public Shared VelriNix_message As String = ""
    Public Shared logDefaut As String = "jean dupont"
    Public Shared EMailQuestionnaire As String = ""
    Public Shared IsPrntInstall As Boolean = False
    Public Shared ErreurLim As String = ""

    Public Shared VelriNix_maj As Boolean = False
    Public Shared isWordInstalled As Boolean = False

    Public Shared MyDocumentFolderResultXML As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "results.xml")


    ''' <summary>
    ''' Resolved once at type initialization to the per-user application data folder supplied by
    ''' My.Computer.FileSystem; log and Maintenance_log both use this path.
    ''' </summary>
    Public Shared FichierLog As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, "log.velrinix.txt")
    ''' <summary>
    ''' Target file for Mailslog, in the user's Documents folder.
    ''' </summary>
    Public Shared FichierMails As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "mails_patients_out.txt")

    ' ADRESSES SMTP ENVOI MAIL
    Public Shared smtpadress As String = "auto-support@logiciel-cabinet.example"
    Public Shared smtppassw As String = "YOUR_SMTP_PASSWORD"
    Public Shared mailTo As String = "contact@logiciel-cabinet.example"

    Public Shared devise As String = "€"

    Public Shared clePHP As String = enigma.Decoding("YOUR_ENCODED_PHP_KEY")


    ' cette table Hash_entetebdd donne les libelles des colonnes de la base
    Public Shared Hash_entetebdd As New Hashtable

    Public Shared typeCalendrier As String = "Agenda non spécifié"


#End Region

#Region "Crypage php"

    Public Shared MaskTel As Boolean = False
    Public Shared LIBERAL As Boolean = True
    ' 0 = non valide 7 = valider 1 =
    ' 1 année
    ' 2 = permanent

    ' Version liberale : 40
    ' Version PRO + Tablette : 65
    ' Version Académique 2 logins 40 géré dans PHP
    ' Version Académique 3 logins 65 géré dans PHP

    Public Shared l As String = "YOUR_SECRET_KEY"

    ' Data Sources SQL
    Public Shared caleventsDistant As New List(Of String)
    Public Shared Jours_sans_consultation = 30


    ''' <summary>
    ''' accent and noAccent are parallel strings of 54 characters each: position i of accent is
    ''' replaced by position i of noAccent. For example, "é" at index 29 maps to "e", and the
    ''' apostrophe at index 53 maps to "!". Adding a character to one string without the other
    ''' breaks the mapping or makes sansAccents index past the end.
    ''' </summary>
    Const accent As String = "ÀÁÂÃÄÅàáâãäåÒÓÔÕÖØòóôõöøÈÉÊËèéêëÌÍÎÏìíîïÙÚÛÜùúûüÿÑñÇç'"
    Const noAccent As String = "AAAAAAaaaaaaOOOOOOooooooEEEEeeeeIIIIiiiiUUUUuuuuyNnCc!"

    ''' <summary>
    ''' Clear comes first because Hashtable.Add throws on an existing key, so the method can be
    ''' called again without error. The keys are column names as returned by queries, including
    ''' Access's default alias Expr1000 for an unnamed computed column.
    ''' </summary>
    Public Shared Sub Init_Hash_entetebdd()
        Hash_entetebdd.Clear()
        Hash_entetebdd.Add("Expr1000", "Patient")
        Hash_entetebdd.Add("TarifConsult", "Honoraires réglés")
        Hash_entetebdd.Add("honoraires", "Honoraires facturés")
        Hash_entetebdd.Add("solde", "Balance")
        Hash_entetebdd.Add("LibelleTypePaie", "Type de paiement")
        Hash_entetebdd.Add("NumCheque", "Numéro de chèque")
        Hash_entetebdd.Add("DateConsult", "Date de la consultation")
        Hash_entetebdd.Add("ProchSceance", "Remarque à propos du paiement")
        Hash_entetebdd.Add("DatePremConsult", "Date de la première consultation")
        Hash_entetebdd.Add("DateNaiss", " Né(e) le ")
        Hash_entetebdd.Add("TelFixe", "Tél. 2")
        Hash_entetebdd.Add("TelPort", "Tél. principal")
        Hash_entetebdd.Add("eMail", "Adresse email")
        Hash_entetebdd.Add("Adresse1", "Adresse")
        Hash_entetebdd.Add("Adresse2", "Complément adresse")
        Hash_entetebdd.Add("CodePost", "Code Postal")
        Hash_entetebdd.Add("Ville", "Ville")
        Hash_entetebdd.Add("Actif", "En cours de suivi")
        Hash_entetebdd.Add("Nom", "Nom")
        Hash_entetebdd.Add("Prenom", "Prenom")
    End Sub

    ''' <summary>
    ''' The alphabet holds 67 entries: 5 symbols, then digits, lowercase and uppercase letters, at
    ''' indexes 0 to 66. The modulus is number_char = 68. Each key character must be a digit, and it
    ''' shifts the character at the same position modulo the key length. Example: text "a" has index
    ''' 15; with key "3", encoding gives index 18, "d", and decoding "d" gives 15 again. A non-digit
    ''' key, an empty key, text longer than 256 characters, or a negative index when decoding all
    ''' throw and return the fixed fallback string.
    ''' </summary>
    Public Shared Function cryptagePHP(text As String, ckey As String, mode As Boolean) As String
        Try
            Dim alphabet(255) As Char
            Dim num As Integer = 0
            Dim cpt As Integer = 0

            alphabet(0) = "."
            alphabet(1) = " "
            alphabet(2) = "-"
            alphabet(3) = "/"
            alphabet(4) = "@"

            cpt = 5

            For num = 48 To 57
                alphabet(cpt) = Chr(num)
                cpt = cpt + 1
            Next

            For num = 97 To 122
                alphabet(cpt) = Chr(num)
                cpt = cpt + 1
            Next

            For num = 65 To 90
                alphabet(cpt) = Chr(num)
                cpt = cpt + 1
            Next

            ' cpt has reached 67 here, so number_char is 68 and modulo results range from 0 to 67.
            Dim number_char As Integer = cpt + 1

            Dim length_char As Integer = text.Length
            Dim length_key As Integer = ckey.Length
            Dim text_result As String = ""


            Dim ch(255) As Char
            Dim number_key(255) As Integer

            Dim x As Integer = 0
            Dim num_tmp As Integer
            While x < length_char
                ch(x) = CChar(text(x))
                num_tmp = x Mod length_key
                ' The key repeats cyclically. With key "12" and a five-character text, the shifts
                ' are 1, 2, 1, 2, 1.
                number_key(x) = CInt(ckey.Substring(num_tmp, 1))
                x = x + 1
            End While

            x = 0
            If mode Then
                While x < length_char
                    num_tmp = search_array(ch(x), alphabet)
                    text_result = String.Concat(text_result, alphabet((num_tmp + number_key(x)) Mod number_char))
                    x = x + 1
                End While
            Else
                While x < length_char
                    num_tmp = search_array(ch(x), alphabet)
                    ' VB Mod keeps the sign of the dividend. When the key digit is larger than the
                    ' character's index, for example "." at 0 minus 3, the index becomes -3 and
                    ' the array access throws.
                    text_result = String.Concat(text_result, alphabet((num_tmp - number_key(x)) Mod number_char))
                    x = x + 1
                End While
            End If
            Return text_result
        Catch ex As Exception
            Return "8Fr{M|||"
        End Try
    End Function

    ''' <summary>
    ''' A linear scan that returns the first matching index. A character that is absent also returns
    ''' 0, so it cannot be told apart from "."; cryptagePHP therefore encodes any unknown character
    ''' as if it were ".".
    ''' </summary>
    Public Shared Function search_array(car As Char, array() As Char) As Integer
        Dim i As Integer = -1
        Dim pos As Integer = -1

        While i < array.Length - 1 And pos = -1
            i = i + 1
            If car = array(i) Then
                pos = i
            End If
        End While

        If pos = -1 Then
            Return 0
        Else
            Return pos
        End If


    End Function

#End Region


#Region "Telephone et code Postal"


    ''' <summary>
    ''' Returns the input unchanged when no country code is configured. Otherwise it writes "00" and
    ''' the code, then copies digits only, dropping a "0" only when it is the very first character.
    ''' Example: indicatif "33" and "06 12 34 56 78" give "0033612345678". A leading space moves the
    ''' 0 to position 1, so that 0 is kept.
    ''' </summary>
    Public Shared Function telInter(phone As String) As String
        Dim cpt As Integer
        Dim newphone As String = ""
        Dim c As Char
        Try
            ' si pas d'indicatif on renvoi le numero non modifie
            If My.Settings.indicatif = "" Then Return phone
            newphone = "00" & My.Settings.indicatif
            For cpt = 0 To phone.Length - 1
                c = phone.ToString.Chars(cpt)
                Select Case Asc(c)
                    Case 48
                        If cpt <> 0 Then newphone = newphone & c
                    Case 49 To 57
                        newphone = newphone & c
                End Select
            Next cpt
            Return newphone
        Catch ex As Exception
            Return "0"
        End Try
        Return "0"
    End Function

    ''' <summary>
    ''' Converting to a short date string and back drops the time of day. The result is the
    ''' difference in years, minus one when this year's birthday has not come yet. Example: born on
    ''' the 15th, checked on the 10th of the same month, the year difference is reduced by 1. A
    ''' parse failure returns 0.
    ''' </summary>
    Public Shared Function calcul_age(ByVal datedenaissance As Date) As Integer
        Dim wkage As Integer
        Dim dn As Date
        dn = Now
        Try
            datedenaissance = CType(datedenaissance.ToShortDateString(), Date)
            wkage = DateAndTime.Now.Year - datedenaissance.Year
            If datedenaissance.Month > DateAndTime.Now.Month Then wkage = wkage - 1
            If datedenaissance.Month = DateAndTime.Now.Month And datedenaissance.Day > DateAndTime.Now.Day Then wkage = wkage - 1
            Return wkage
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Parses with the current culture. An unparseable string is replaced with today's date, with
    ''' no error reported.
    ''' </summary>
    Public Shared Function cleanDate(d As String) As String
        Try
            Return CDate(d).ToShortDateString()
        Catch ex As Exception
            Return Date.Now.ToShortDateString()
        End Try

    End Function
    ''' <summary>
    ''' Today's date as yyyyMMdd; GetReference uses it only when no prefix has been stored yet.
    ''' </summary>
    Public Shared Function GenereReference() As String
        Return Date.Now.ToString("yyyyMMdd")
    End Function

    ''' <summary>
    ''' Creates missing settings on first use: the prefix from today's date and the counter "0". It
    ''' then reads each one back, so the value returned is exactly what the settings store now
    ''' holds, for example "&lt;yyyyMMdd&gt;-0". After that, the prefix never changes.
    ''' </summary>
    Public Shared Function GetReference() As String
        Dim reference_prefixe As String = settings.GetValue_settings("reference_prefixe")
        Dim reference_numero As String = settings.GetValue_settings("reference_numero")


        If reference_prefixe = "" Then
            settings.SetValue_settings("reference_prefixe", ClassVelriNix.GenereReference, "Préfixe du code de référence pour les remises de chèques.")
            reference_prefixe = settings.GetValue_settings("reference_prefixe")
        End If
        If reference_numero = "" Then
            settings.SetValue_settings("reference_numero", "0", "Numéro de la référence.")
            reference_numero = settings.GetValue_settings("reference_numero")
        End If
        Return reference_prefixe & "-" & reference_numero
    End Function


    ''' <summary>
    ''' The first GetReference call makes sure the counter exists before CDbl reads it. If the
    ''' counter holds "4", it is stored as 5 and the function returns "&lt;prefix&gt;-5". If the
    ''' increment fails, a message is shown and logged, and the unchanged reference is returned.
    ''' </summary>
    Public Shared Function NewReference() As String
        GetReference()

        Try
            settings.SetValue_settings("reference_numero", CDbl(settings.GetValue_settings("reference_numero")) + 1, "Numéro de la référence")
        Catch ex As Exception
            MsgBox("Attention, une erreur est survenu dans la construction du numéro de référence de la remise", MsgBoxStyle.Critical, "Support")
            log(ex.Message & " Erreur lors de la création d'une nouvelle référence de remise de chèque")
        End Try

        Return GetReference()
    End Function

    Public Shared Function GetPathRemise() As String
        Dim path As String = enigma.Decoding(My.Settings.CheminAcces)
        ' Removes the four-character extension, dot included. Example: "D:\cab\base.vcb" becomes
        ' "D:\cab\base", so the deposit folder is "D:\cab\base_dossiers\@Remises\", with a
        ' trailing separator.
        path = path.Substring(0, path.Length - 4)
        Dim pathremise As String = IO.Path.Combine(path & "_dossiers", "@Remises") & IO.Path.DirectorySeparatorChar

        ' On verifie que le dossier de remise existe sinon on le cree
        If System.IO.Directory.Exists(pathremise) = False Then System.IO.Directory.CreateDirectory(pathremise)

        Return pathremise
    End Function


    ''' <summary>
    ''' Replaces the last three characters of the decoded path and stores it re-encoded. This
    ''' assumes a three-letter extension. A decoding failure or a path shorter than 3 characters
    ''' returns False and leaves the setting untouched.
    ''' </summary>
    Public Shared Function ConvertCheminAcces_en_mdb() As Boolean
        Try
            Dim path As String = enigma.Decoding(My.Settings.CheminAcces)
            path = path.Substring(0, path.Length - 3) & "mdb"
            My.Settings.CheminAcces = enigma.Encoding(path)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The same as ConvertCheminAcces_en_mdb, with "vcb" as the target extension.
    ''' </summary>
    Public Shared Function ConvertCheminAcces_en_vcb() As Boolean
        Try
            Dim path As String = enigma.Decoding(My.Settings.CheminAcces)
            path = path.Substring(0, path.Length - 3) & "vcb"
            My.Settings.CheminAcces = enigma.Encoding(path)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    Public Shared Function ExtractBasename_from_CheminAccess() As String
        Try
            Dim path As String = enigma.Decoding(My.Settings.CheminAcces)
            Dim basename As String
            ' InStrRev returns the 1-based position of the last backslash, which is also the
            ' 0-based index of the next character. Example: "C:\data\base.vcb" gives 8,
            ' Substring(8, 8) gives "base.vcb", and removing 4 characters leaves "base". With no
            ' backslash, the whole path is kept.
            basename = path.Substring((InStrRev(path, "\")), path.Length - InStrRev(path, "\"))
            basename = basename.Substring(0, basename.Length - 4)
            Return basename 'base0000
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Compares the last three characters with case sensitivity, so a path ending in ".MDB" returns
    ''' False.
    ''' </summary>
    Public Shared Function IsCheminAcces_isMDB_Format() As Boolean
        Try
            Dim path As String = enigma.Decoding(My.Settings.CheminAcces)
            Dim format As String
            format = path.Substring(path.Length - 3, 3)
            If format = "mdb" Then Return True Else Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Shared Function IsCheminAcces_isVCB_Format() As Boolean
        Try
            Dim path As String = enigma.Decoding(My.Settings.CheminAcces)
            Dim format As String
            format = path.Substring(path.Length - 3, 3)
            If format = "vcb" Then Return True Else Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns True when exactly one of the mdb and vcb variants exists, leaving the stored path as
    ''' it is. When both exist, it points CheminAcces at the variant with the later LastWriteTime,
    ''' with equal times going to vcb, and acts on the older one before returning True. It returns
    ''' False when neither exists, and any exception along the way also gives False.
    ''' </summary>
    Public Shared Function Checkbddfilename() As Boolean
        ' Objectif : Verifie et corrige le format du fichier.
        ' Renvoi vrai si on a rencontré un probleme sur le chemin d'accés. false si tout s'est bien passé.
        Dim vcb As String = ""
        Dim mdb As String = ""
        Dim chemindacces As String = ""
        Dim acces As String = ""
        ' Pas de mot de passe = acces = ""
        Try
            chemindacces = enigma.Decoding(My.Settings.CheminAcces)
            vcb = chemindacces.Substring(0, chemindacces.Length - 3) & "vcb"
            mdb = chemindacces.Substring(0, chemindacces.Length - 3) & "mdb"
            ' mdb existe et vcb n'existe pas
            If My.Computer.FileSystem.FileExists(mdb) = True And My.Computer.FileSystem.FileExists(vcb) = False Then Return True
            ' vcb existe et mdb n'existe pas
            If My.Computer.FileSystem.FileExists(vcb) = True And My.Computer.FileSystem.FileExists(mdb) = False Then Return True

            If My.Computer.FileSystem.FileExists(mdb) = True And My.Computer.FileSystem.FileExists(vcb) = True Then
                ' On verifie les date de modifications
                Dim infombd As New System.IO.FileInfo(mdb)
                Dim infovcb As New System.IO.FileInfo(vcb)
                Dim lastmdb As DateTime = infombd.LastWriteTime
                Dim lastvcb As DateTime = infovcb.LastWriteTime

                If Date.Compare(lastmdb, lastvcb) > 0 Then
                    ' mdb est plus récent donc gardé
                    My.Settings.CheminAcces = enigma.Encoding(mdb)
                    My.Computer.FileSystem.RenameFile(vcb, vcb & "_copie")
                    MsgBox("Deux fichiers existaient en parallèle, le logiciel n'a retenu que le plus récent et renommé avec l'extension _copie le plus ancien" & vbNewLine & "Vérifiez bien que votre base est bien à jour ou contactez le support.", MsgBoxStyle.Exclamation, "Base de données en double !")
                Else
                    ' vcb est plus récent donc gardé
                    My.Settings.CheminAcces = enigma.Encoding(vcb)
                    My.Computer.FileSystem.RenameFile(mdb, mdb & "_copie")
                    MsgBox("Deux fichiers existaient en parallèle, le logiciel n'a retenu que le plus récent et renommé avec l'extension _copie le plus ancien" & vbNewLine & "Vérifiez bien que votre base est bien à jour ou contactez le support.", MsgBoxStyle.Exclamation, "Base de données en double !")
                    Return True
                End If
                Return True
            End If
            ' RAS
            If My.Computer.FileSystem.FileExists((mdb)) = False And My.Computer.FileSystem.FileExists((vcb)) = False Then Return False
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function


#End Region


#Region "Cryptage decodage"
    ''' <summary>
    ''' Escapes lowercase accented letters, "&amp;" and braces into pipe-delimited codes that remet
    ''' reverses. Uppercase accented letters pass through unchanged. Text that already contains a
    ''' sequence such as "|t|" does not survive the round trip, because remet turns it into "&amp;".
    ''' </summary>
    Public Shared Function remplace(ByVal texte As String) As String

        texte = Replace(texte, "é", "|e|")
        texte = Replace(texte, "è", "|e|e|")
        texte = Replace(texte, "ë", "|e|e|e|")
        texte = Replace(texte, "ê", "|e|e|e|e|")
        texte = Replace(texte, "ù", "|u|")
        texte = Replace(texte, "ç", "|c|")
        texte = Replace(texte, "&", "|t|")
        texte = Replace(texte, "ä", "|a|")
        texte = Replace(texte, "à", "|a|a|")
        texte = Replace(texte, "ï", "|i|")
        texte = Replace(texte, "{", "|[|")
        texte = Replace(texte, "}", "|]|")
        texte = Replace(texte, "ô", "|o|")
        texte = Replace(texte, "â", "|z|")
        texte = Replace(texte, "ü", "|w|")
        texte = Replace(texte, "û", "|x|")

        Return texte

    End Function

    ''' <summary>
    ''' The longest sequences must be replaced first. With "|e|" handled before "|e|e|", an escaped
    ''' "è" would become "é" followed by "e|". The "|a|a|" sequence is handled before "|a|" for the
    ''' same reason.
    ''' </summary>
    Public Shared Function remet(ByVal texte As String) As String

        texte = Replace(texte, "|e|e|e|e|", "ê")
        texte = Replace(texte, "|e|e|e|", "ë")
        texte = Replace(texte, "|e|e|", "è")
        texte = Replace(texte, "|e|", "é")
        texte = Replace(texte, "|u|", "ù")
        texte = Replace(texte, "|c|", "ç")
        texte = Replace(texte, "|t|", "&")
        texte = Replace(texte, "|a|a|", "à")
        texte = Replace(texte, "|a|", "ä")
        texte = Replace(texte, "|i|", "ï")
        texte = Replace(texte, "|[|", "{")
        texte = Replace(texte, "|]|", "}")
        texte = Replace(texte, "|o|", "ô")
        texte = Replace(texte, "|z|", "â")
        texte = Replace(texte, "|w|", "ü")
        texte = Replace(texte, "|x|", "û")

        Return texte

    End Function

    ''' <summary>
    ''' Runs the text through enigma.Encoding and back. The result is True only when the text comes
    ''' back identical, and any exception gives False.
    ''' </summary>
    Public Shared Function IsCryptageOK(texte As String) As Boolean
        Dim cryptage As String = ""
        Dim decodage As String = ""

        Try
            cryptage = enigma.Encoding(texte)
            decodage = enigma.Decoding(cryptage)
            If decodage = texte Then Return True Else Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region

#Region "Email & Telephone & Champs Standards VelriNix"

    ''' <summary>
    ''' s is passed ByRef, so the caller's variable is rewritten as well as returned. Example: "été"
    ''' becomes "ete", and "l'été" becomes "l!ete", because the apostrophe maps to "!".
    ''' </summary>
    Public Shared Function sansAccents(ByRef s As String) As String
        ' Objectif : remplace les caracteres accentues par leur equivalent sans accent
        Dim resultat As String = ""
        Dim cpt As Integer
        For cpt = 0 To accent.Length - 1
            s = s.Replace(accent(cpt), noAccent(cpt))
        Next cpt
        resultat = s
        Return resultat
    End Function

    ''' <summary>
    ''' Removes spaces, strips accents, lowercases the name and prefixes ftp_file with "|". Example:
    ''' with ftp_file "12", the name "Ab Cé" becomes "12|abce".
    ''' </summary>
    Public Shared Function MakeIdQuestionnaire(nom As String) As String
        Dim newnom As String
        newnom = nom.Replace(" ", "")
        newnom = sansAccents(newnom)
        newnom = ftp_file & "|" & newnom.ToLower
        Return newnom
    End Function

    ''' <summary>
    ''' Removes "-", ".", "/" and spaces, then groups the characters 2-2-3-3. For example,
    ''' "06.12.34.56.78" becomes "06 12 345 678". With fewer than 10 characters, Substring throws
    ''' and the original input is returned, separators included. Characters after the tenth are
    ''' dropped.
    ''' </summary>
    Public Shared Function telephone_mask(ByVal tel As String) As String
        ' Objectif : masquer le telephone.
        Dim saveTel As String = tel
        tel = tel.Replace("-", "")
        tel = tel.Replace(".", "")
        tel = tel.Replace("/", "")
        tel = tel.Replace(" ", "")

        Try
            tel = tel.Substring(0, 2) & " " & tel.Substring(2, 2) & " " & tel.Substring(4, 3) & " " & tel.Substring(7, 3)
        Catch ex As Exception
            Return saveTel
        End Try

        Return tel
    End Function

    Public Shared Function TestTel(tel As String) As Boolean
        ' Objectif : teste si le telephone n'a pas de caracteres speciaux
        Dim wknbrc As Integer
        Dim test_phone As Boolean = True
        Dim wkch As Char
        tel = tel.Trim

        ' Cas limite NULL ou trop long
        If tel = "" Or tel.Length > 15 Then Return False

        ' Verifie que chaque caractere est autorise
        For wknbrc = 0 To tel.ToString.Length - 1
            wkch = tel.ToString.Chars(wknbrc)

            Select Case Asc(wkch)
                Case 48 To 57 ' chiffre entre 0 et 9
                    ' OK 
                Case 40 To 41 ' parenthese
                    ' OK 
                Case 32 ' espace 
                    ' OK 
                Case 43 ' +
                    ' OK 
                Case 45 ' -
                    ' OK 
                Case Else
                    Return False
            End Select
        Next wknbrc
        Return True
    End Function

    ''' <summary>
    ''' Keeps the characters accepted by TestCharTel: digits, parentheses, space and "+". Unlike
    ''' TestTel, it removes hyphens, so "+33-6 12" becomes "+336 12".
    ''' </summary>
    Public Shared Function CleanNumberTel(text As String) As String
        ' Objectif : ne laisse que les chiffres pour les telephones 
        Dim word As String
        text = text.Trim
        word = ""
        Dim wknbrc As Integer
        For wknbrc = 0 To text.Length - 1
            If TestCharTel(text.Chars(wknbrc)) Then
                word = word & text.Chars(wknbrc)
            End If
        Next wknbrc
        Return word
    End Function

    ''' <summary>
    ''' Joins every digit in the string, so "12 bis" gives 12 and "3-5" gives 35. No digits gives 0.
    ''' A digit run too large for Integer throws in CType and also gives 0.
    ''' </summary>
    Public Shared Function CastInteger(text As String) As Integer
        ' Objectif : ne laisse que les chiffres pour les numeros de la rue 
        Try
            Dim word As String
            text = text.Trim
            word = ""
            Dim wknbrc As Integer
            For wknbrc = 0 To text.Length - 1
                If TestCharNum(text.Chars(wknbrc)) Then
                    word = word & text.Chars(wknbrc)
                End If
            Next wknbrc
            If word = "" Then Return 0
            Return CType(word, Integer)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Shared Function TestCharNum(ch As Char) As Boolean
        Select Case Asc(ch)
            Case 48 To 57 ' chiffre entre 0 et 9
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Shared Function TestCharTel(ch As Char) As Boolean
        ' Objectif : renvoie faux si un caractere n'est pas conforme pour un numero de telephone
        Select Case Asc(ch)
            Case 48 To 57 ' chiffre entre 0 et 9
                Return True
            Case 40 To 41 ' parenthese
                Return True
            Case 32 ' espace 
                Return True
            Case 43 ' +
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Asc returns the code in the current ANSI code page, so the 145/146 and 192–255 ranges depend
    ''' on that page. Under Windows-1252 they are the curly single quotes and the accented Latin
    ''' letters.
    ''' </summary>
    Private Shared Function TestChar(ch As Char) As Boolean
        Select Case Asc(ch)
            Case 97 To 122 ' a-z
                Return True
            Case 65 To 90 ' A-Z
                Return True
            Case 192 To 255 ' Caracteres accentue
                Return True
            Case 44, 39, 145, 146, 32 ' virgule, apostrophe, espace
                Return True
            Case 48 To 57 ' chiffre entre 0 et 9
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Shared Function IsEmail(argEmail As String) As Boolean
        If argEmail.Trim = "" Then Return True
        Return argEmail Like "???*@??*.??*"
    End Function

    ''' <summary>
    ''' Keeps only the characters accepted by TestChar, so hyphens, periods and other punctuation
    ''' are removed. For example, "ab-cd; é" becomes "abcd é".
    ''' </summary>
    Public Shared Function CleanText(text As String) As String
        ' Objectif : ne laisse que les caracteres autorises dans un champ texte
        Dim word As String
        text = text.Trim
        word = ""
        Dim wknbrc As Integer
        For wknbrc = 0 To text.Length - 1
            If TestChar(text.Chars(wknbrc)) Then
                word = word & text.Chars(wknbrc)
            End If
        Next wknbrc
        Return word
    End Function


#End Region
End Class
