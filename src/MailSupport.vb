' Builds a support request from a dialog form and sends it by SMTP to a fixed recipient. The Load
' handler adapts the form's labels, and the Send button checks the user's choices, stores in the
' shared attachBackup flag whether the data file is wanted, then calls SendRapport. SendRapport
' gathers the user's text, the checkbox choices, licence details, database checks, and Office and
' OS details into one text body, attaches the log and optionally the backup file, and sends
' asynchronously. Two completion handlers report the result, close the form, and dispose the
' message and client once sending ends.
Imports System.Net
Imports System.Net.Mail
Imports System.ComponentModel

Imports Word = Microsoft.Office.Interop.Word
Imports System.Runtime.InteropServices.Marshal

Public Class MailSupport

    ''' <summary>
    ''' Shared initializers run once, when the class's shared fields are first initialized, so later
    ''' changes to the source values are not seen by these copies.
    ''' </summary>
    Private Shared _smtpadress As String = smtpadress
    Private Shared _smtppassw As String = smtppassw
    Private Shared _mailTo As String = mailTo
    Private Shared _subject As String = "Un utilisateur de Velrinix sollicite de l'aide :)"
    Private Shared _filenameLog As String = FichierLog
    ''' <summary>
    ''' Set to True by the completion callback whatever the outcome; the shown code never reads it.
    ''' </summary>
    Private Shared mailSent As Boolean = False
    ''' <summary>
    ''' Written by BtnSend_Click just before SendRapport runs and read there to decide whether to
    ''' attach the backup file, so the click must set it first.
    ''' </summary>
    Private Shared attachBackup As Boolean = False

    Private Sub MailSupport_Load(sender As Object, E As EventArgs) Handles Me.Load

        ' Fixed dialog without minimize or maximize, so the layout never needs to adapt to a new
        ' size.
        Me.ResizeRedraw = False
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog

        ' Setup de l'aide ( = Ecran principal)
        Me.HelpProvider1.HelpNamespace = My.Settings.helpfile

        Dim finfo As IO.FileInfo = New IO.FileInfo(_filenameLog)

        Me.txthelp.Text = "Merci de décrire le plus précisemment le problème rencontré. Des paramètres généraux de l'application sont collectés pour pouvoir mieux répondre à votre demande."

        ' Only a missing log file changes the texts; when it exists the default button caption
        ' stays.
        If My.Computer.FileSystem.FileExists(_filenameLog) Then
        Else
            Me.txthelp.Text += "Le journal d'erreur n'existe pas."
            Me.BtnSend.Text = "Envoyer le message"
        End If

        ' The backup checkbox is shown only when Credit_sms equals exactly 1973; the next test
        ' keeps that same value out of the credit count shown in the assistance label.
        If Credit_sms = 1973 Then
            Me.CheckBox_attachebackupfile.Visible = True
        Else
            Me.CheckBox_attachebackupfile.Visible = False
        End If

        If (Credit_sms > 0 And Credit_sms <> 1973) Then
            Me.CheckBox_demandeTeleassistance.Text = "Je souhaite profiter de mon assistance incluse (" + Credit_sms.ToString + ")"
        Else
            Me.CheckBox_demandeTeleassistance.Text = "Je souhaite une télé-assistance."
        End If

    End Sub

    ''' <summary>
    ''' Registered before the disposing lambda in SendRapport, so it runs first, while the message
    ''' and client still exist.
    ''' </summary>
    Private Shared Sub SendCompletedCallback(sender As Object, e As AsyncCompletedEventArgs)
        ' Get the unique identifier for this asynchronous operation.
        Dim token As String = CStr(e.UserState)

        If e.Cancelled Then

        End If
        ' On failure the server-offline notice is shown; on success a confirmation is shown; in
        ' both branches the form's default instance is then closed.
        If Not (e.Error Is Nothing) Then
            Console.WriteLine("[{0}] {1}", token, e.Error.ToString())
            informationServeurOffline()
            MailSupport.Dispose()
            MailSupport.Close()
        Else

            MsgBox("Le message a été envoyé. Nous y répondrons dans les plus brefs délais.", MsgBoxStyle.Information, "Message envoyé au support")
            MailSupport.Dispose()
            MailSupport.Close()

        End If
        mailSent = True
    End Sub

    ''' <summary>
    ''' Shared, so it reads the user's text and checkboxes through the form's default instance
    ''' rather than through Me.
    ''' </summary>
    Public Shared Sub SendRapport()
        ' Chr("13") converts the string to the number 13 and gives a carriage return, which
        ' separates the lines of the plain-text body.
        Dim line_ As String = Chr("13")
        Dim _line As String = "<p>"

        Try
            Dim _Smtp As New SmtpClient 'On instancie au préalable un objet SmtpClient
            Dim _Message As New MailMessage 'On instancie un objet MailMessage qui sera notre message
            ' The account and password come from the shared fields copied at class initialization.
            _Smtp.Credentials = New NetworkCredential(_smtpadress, _smtppassw) 'On authent notre client

            _Smtp.Port = My.Settings.smtpPort 'Sur le port 587 (SMTP)
            _Smtp.Host = My.Settings.smtpHost
            _Smtp.EnableSsl = True 'On utilise SSL

            _Message.From = New System.Net.Mail.MailAddress(My.Settings.emailclient) 'On introduit l'email de l'expéditeur
            _Message.To.Add(_mailTo) 'On introduit l'email du destinataire

            ' The log is attached only if it exists, so a missing log never stops the send.
            If My.Computer.FileSystem.FileExists(_filenameLog) Then
                Dim send As Attachment = New Attachment(_filenameLog)
                _Message.Attachments.Add(send)
            End If

            ' Any failure while decoding the path or building the attachment is swallowed, and the
            ' mail still goes out without the backup.
            If attachBackup Then
                Try
                    ' Message avec 'sytem.vc0'
                    Dim cibleSavefolder As String = Decoding(My.Settings.CheminAcces)
                    ' The path drops the last four characters of the decoded database path and
                    ' appends a sibling folder name, for example "C:\data\base.mdb" becomes
                    ' "C:\data\base_dossiers\_sytem.vc0".
                    Dim nameBackup As String = cibleSavefolder.Substring(0, cibleSavefolder.Length - 4) + "_dossiers\_sytem.vc0"
                    If My.Computer.FileSystem.FileExists(nameBackup) Then
                        Dim send As Attachment = New Attachment(nameBackup)
                        _Message.Attachments.Add(send)
                    End If
                Catch ex As Exception

                End Try
            End If

            _Message.Subject = _subject

            Dim _body As String = "Message envoyé via l'assistance de VelriNix." + line_ + line_
            _body += "Généré le : " + Date.Now + "." + line_
            _body += "Client : " + My.Settings.emailclient + "." + line_
            _body += line_

            ' More than five characters count as a description, so a four-letter text such as
            ' "Help" is reported as no description given.
            If (MailSupport.TextBoxBody.Text.Length > 5) Then
                _body += "Le Client rapporte le problème suivant : " + line_ + MailSupport.TextBoxBody.Text + line_
                _body += " ******   " + vbCr + ""
            Else
                _body += "Le client n'a pas donné d'indications à propos de son problème." + line_
            End If
            _body += "." + line_

            If (MailSupport.CheckBox_contrat.Checked) Then
                _body += "/!\ Le client a accepté le contrat d'utilisation." + line_
            End If

            ' This note depends only on the checkbox, not on whether the backup file was found and
            ' attached above.
            If (MailSupport.CheckBox_attachebackupfile.Checked) Then
                _body += "/!\ Le client a envoyé une copie de sa base de données." + line_
            End If

            If (MailSupport.CheckBox_demandeTeleassistance.Checked) Then
                _body += "/!\ le client A DEMANDE UNE ASSISTANCE TECHNIQUE A DISTANCE." + line_
                _body += "Note : Le client bénéficie de " + Credit_sms.ToString + " assistances incluses sur un total de 3." + line_
            End If

            ' Called through the default instance because this method is Shared and
            ' _LoadinformationsLicence is an instance method.
            _body += MailSupport._LoadinformationsLicence()

            Dim _body2nd As String = ""

            ' The detailed setup section is written only when the stored path is judged to be an
            ' MDB file; otherwise a shorter section reports only the backup details and the stored
            ' path and ID when they are not empty.
            If IsCheminAcces_isMDB_Format() Then

                _body2nd = "*****  SETUP DU CLIENT ******" + line_
                _body2nd += "Nom de la base de données ouverte au moment de la demande d'assistance : " + Decoding(My.Settings.CheminAcces) + "." + line_
                _body2nd += "[ID] #fg" + My.Settings.Acces + " ." + line_

                _body2nd += "Date de dernière sauvegarde : " + CStr(My.Settings.LastDateBackup) + "." + line_
                _body2nd += "Chemin de la dernière sauvegarde : " + My.Settings.LastFolderBackup + "." + line_

                ' CheckBDD(False) returns a status code that selects one sentence; any code not
                ' listed falls to Case Else and is written out as a number.
                Dim resultCheck As Integer = BddVerif.CheckBDD(False)
                Select Case resultCheck
                    Case 3 ' Impossible de construire Chaine de connx
                        _body2nd += "Erreur de construction de la chaine."
                    Case 4 ' Fichier introuvable
                        _body2nd += "Le fichier n'existe pas."
                    Case 5 ' Incohérence
                        _body2nd += "Problème sur la structure de la base de données."
                    Case 6 ' Fichier non valide access
                        _body2nd += "Le fichier est corrompu ou n'est pas un fichier access."
                    Case 8 ' Table provider pas trouvée
                        _body2nd += "L'erreur 8 est survenue."
                    Case 7 ' Erreur ISAM
                        _body2nd += "L'erreur ISAM est survenue, problème sur le nom de fichier/répertoire."
                    Case 1 ' 1 = la base à des méthodes de control pas à jours
                        _body2nd += "Nécessite une mise à jour de la structure de la base (peut-être ancienne version)."
                    Case 0
                        _body2nd += "La structure de la base de données est saine."
                    Case Else ' autres erreurs
                        _body2nd += "La fonction CheckBDD a renvoyée l'erreure suiviante : " + resultCheck.ToString + "."
                End Select
                _body2nd += line_

                If Not BddVerif.version8() Then
                    _body2nd += "/!\ La base n'est pas à jour de la version 8 (consultez le log)." + line_
                Else
                    _body2nd += "La base est à jour de la version 8." + line_
                End If

                ' Each isTrue key adds one yes or no sentence, so the support reader always sees
                ' both states explicitly.
                If isTrue("dgv_dsm") Then
                    _body2nd += "Utilise le DSM." + line_
                Else
                    _body2nd += "N'utilise pas le référentiel DSM." + line_
                End If

                If isTrue("dgv_docpourlepatient") Then
                    _body2nd += "Active les docs à donner aux patients." + line_
                Else
                    _body2nd += "N'utilise pas de docs." + line_
                End If

                If isTrue("dgv_pratiques") Then
                    _body2nd += "Utilise les questionnaires en ligne." + line_
                Else
                    _body2nd += "N'utilise pas les questionnaires." + line_
                End If

                If isTrue("liberal") Then
                    _body2nd += "Utilise l'environnement comptable." + line_
                Else
                    _body2nd += "N'utilise pas l'environnement comptable." + line_
                End If

                If isTrue("display_alert_fa") Then
                    _body2nd += "Active les fenêtres d'aide concernant la file active." + line_
                Else
                    _body2nd += "A désactivé les fenêtres d'aide (file active)." + line_
                End If

                _body2nd += "Cette base a été ouverte avec la version : " + GetValue_settings("lastversion") + " de velrinix." + line_

                _body2nd += "***** FIN DU SETUP CLIENT ******." + line_ + line_
                _body += _body2nd
            Else
                _body2nd = "****  AUCUNE BASE OUVERTE DETECTEE *****." + line_
                _body2nd += "Date de dernière sauvegarde : " + CStr(My.Settings.LastDateBackup) + "." + line_
                _body2nd += "Chemin de la dernière sauvegarde : " + My.Settings.LastFolderBackup + "." + line_
                If (My.Settings.CheminAcces <> "") Then _body2nd += "Le dernier fichier ouvert est : " + Decoding(My.Settings.CheminAcces) + "." + line_
                If (My.Settings.Acces <> "") Then _body2nd += "[ID] #fg" + My.Settings.Acces + " ." + line_
                _body2nd += "****  END. ******." + line_ + line_
                _body += _body2nd
            End If

            _body += "****** Environnement technique du client ********. " + line_
            _body += "OS Name :  " + My.Computer.Info.OSFullName + " (" + My.Computer.Info.OSPlatform + ") Version " + My.Computer.Info.OSVersion + "." + line_
            _body += "Culture : " + My.Computer.Info.InstalledUICulture.ToString() + "." + line_
            ' WordAccess starts and quits a Word instance, so building the body can pause here
            ' while Word loads.
            _body += WordAccess() + line_
            _body += OfficeInstalled("Outlook")
            _body += OfficeInstalled("Word")
            ' Checks for a running process named Outlook, not for an installation; installation is
            ' reported by the two OfficeInstalled lines above.
            If GetProcess("Outlook") Then
                _body += "Outlook est lancé."
            Else
                _body += "Outlook n'est pas lancé."
            End If
            _body += line_

            _Message.Body = CStr(_body) 'Et enfin, on introduit le corps du message
            ' The client and message must stay alive until sending ends, so disposal happens in
            ' the completion handler instead of right after SendAsync, which returns before the
            ' mail is sent.
            AddHandler _Smtp.SendCompleted, AddressOf SendCompletedCallback
            ' Disposing the message also releases the attached files, which otherwise stay open
            ' after the send.
            AddHandler _Smtp.SendCompleted, Sub(s As Object, ev As AsyncCompletedEventArgs)
                                                _Message.Dispose()
                                                DirectCast(s, SmtpClient).Dispose()
                                            End Sub

            Dim token As String = "test message1"

            ' Only exceptions thrown before or during the start of sending reach the Catch below;
            ' errors during delivery arrive in SendCompletedCallback as e.Error.
            _Smtp.SendAsync(_Message, token)

        Catch ex As Exception

            log("[SendRapport] Erreur : " + ex.Message)
            ' Restores the button that BtnSend_Click disabled, so the user can retry; on the
            ' success path the form closes instead.
            MailSupport.BtnSend.Enabled = True
            MailSupport.BtnSend.Text = "Envoyer mon message"
            MsgBox("Une erreur est survenue lors de l'envoie du rapport d'erreur." + vbCr + vbLf + "Merci de consulter l'aide du logiciel", MsgBoxStyle.Critical, "Echec de l'envoir du rapport d'erreur")

        End Try


    End Sub

    Public Shared Function Attach_sytem() As Boolean


    End Function

    ''' <summary>
    ''' Returns a text block of licence details that SendRapport appends to the body; lines end with
    ''' vbCr, like the rest of the body.
    ''' </summary>
    Private Function _LoadinformationsLicence() As String

        Dim dateToday As Date = Date.Today
        Dim dateexpiration As Date = Date.Now
        Dim joursrestants As Integer = 0
        Dim str As String = ""
        Dim line As String = vbCr

        str = "**** INFORMATION LICENCE UTILISATEUR ******." + line
        ' Date d'expiration
        Try
            ' If the decoded limit cannot be converted to a date, only the header and two warning
            ' lines are returned and the remaining licence lines are skipped.
            dateexpiration = CDate(Decoding(My.Settings.dLimite))
        Catch ex As Exception
            str += "Le paramètre dLimite n'existe pas." + line
            str += "La licence n'est pas valide ou le logiciel n'est pas activé." + line
            Return str
        End Try

        ' Counts calendar days from today to the expiry date, for example today to a date ten days
        ' later gives 10, and a past date gives a negative number that is reported as expired.
        joursrestants = DateDiff(DateInterval.Day, dateToday, dateexpiration)
        str += "Licence accordée à : " + My.Settings.emailclient + "." + line
        str += "Type de licence : "
        ' Only the strings "1" and "2" are known licence types; anything else, including an empty
        ' value, is reported as none.
        Select Case My.Settings.typeLicence
            Case "1"
                str += " perpétuelle."
            Case "2"
                str += " annuelle."
            Case Else
                str += " Aucune."
        End Select
        str += line

        str += "Licence expire dans : "
        If joursrestants >= 0 Then
            str += joursrestants & " jour(s)."
        Else
            str += "Votre licence est expirée."
        End If
        str += line
        str += "Nombre d'installation(s) disponible(s) : "
        ' Zero is printed as a number; only negative values are reported as none.
        If My.Settings.licenceActivation >= 0 Then
            str += My.Settings.licenceActivation.ToString + "."
        Else
            str += "Aucune."
        End If
        str += line

        str += "Nom du produit : VelriNix " + ClassVelriNix.Version + "." + line
        str += "Dernière version disponible en ligne : VelriNix " + My.Settings.Version + "." + line
        str += "#Licence " + My.Settings.Cle + "." + line
        str += line

        Return str
    End Function

    Private Sub BtnSend_Click(sender As Object, e As EventArgs) Handles BtnSend.Click

        ' Asking for remote assistance requires the contract box; if it is unchecked the click
        ' stops before any state changes.
        If (CheckBox_demandeTeleassistance.Checked) Then
            If Not (CheckBox_contrat.Checked) Then
                MsgBox("Vous devez accepter les termes du contrat du service d'assistance.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Demande de téléassistance")
                Exit Sub
            Else

            End If

        End If

        ' Reset on every click so an earlier accepted attachment never carries over to this send.
        attachBackup = False
        If CheckBox_attachebackupfile.Checked Then
            If Not (CheckBox_contrat.Checked) Then
                MsgBox("Vous devez accepter les termes du contrat du service d'assistance.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Demande de téléassistance")
                attachBackup = False
                Exit Sub
            Else
                ' Cancelling the confirmation aborts the whole send, not just the attachment.
                If MsgBox("Votre fichier de données va être envoyé au support pour réaparation.", MsgBoxStyle.OkCancel, "Envoi du fichier de données") = MsgBoxResult.Cancel Then
                    attachBackup = False
                    Exit Sub
                End If
                attachBackup = True
            End If

        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        BtnSend.Enabled = False
        BtnSend.Text = "Traitement en cours"

        SendRapport()


        ' The cursor is restored as soon as SendRapport returns, which is before the asynchronous
        ' send finishes.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Shared Function WordAccess() As String
        Dim stWord As String

        Try
            ' Early-bound COM creation of Word; any failure, such as Word not being installed,
            ' ends in the Catch and the error text goes into the body instead.
            Dim MyApp As New Word.Application  ' For early binding

            Dim wordVersion As String = MyApp.Version
            MyApp.Quit()

            stWord = "VelriNix peut ouvrir MS Word (Version " + wordVersion + ")."
        Catch ex As System.Exception
            stWord = "Erreur lors de la tentative d'ouverture de MS Word : " + ex.Message
        End Try
        Return stWord

    End Function

    ''' <summary>
    ''' Returns one text line for the given Office application based on the registry presence list,
    ''' or a fallback text when the list is missing or contains no entry marked present.
    ''' </summary>
    Public Shared Function OfficeInstalled(ByVal sNameApp As String) As String
        Dim sReturn As String
        Try
            Dim OfficeVersionList As Array = OfficeVersion(sNameApp)
            sReturn = ""

            If (OfficeVersionList Is Nothing) Then
                sReturn = "Impossible de lire le registre"
                Return sReturn
            End If

            Dim x As Integer = 0
            ' Index x matches Office version x + 10, for example index 5 maps to version 15;
            ' sReturn is overwritten on each hit, so only the highest present version is reported.
            For x = 0 To OfficeVersionList.Length - 1
                If (OfficeVersionList(x).ToString() = "Présent") Then
                    sReturn = "MS " + sNameApp + " " + GetOfficeName(x + 10) + " = " + OfficeVersionList(x).ToString() + vbCr + vbLf
                End If

            Next

            ' Any reported line is longer than two characters, so this separates a found version
            ' from the empty initial value.
            If sReturn.Length > 2 Then
                Return sReturn
            End If

            sReturn = "Aucune version de MS Office " + sNameApp + " n'est présente sur cet ordinateur" + vbCr + vbLf
            Return sReturn
        Catch ex As Exception
            sReturn = "Erreur dans OfficeInstalled : " + ex.Message
            Return sReturn
        End Try

    End Function

    Private Shared Function GetProcess(ByVal sProcessName As String) As Boolean
        Try
            ' GetProcessesByName matches the process name without its .exe extension, and any
            ' running instance counts.
            Dim myprocess As Process() = Process.GetProcessesByName(sProcessName)
            If (myprocess.Length > 0) Then
                Return True
            End If

            Return False
        Catch ex As Exception
            Console.WriteLine("Erreur " + ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Probes registry keys for versions 10 through 20, giving an 11-entry array of "Présent" or
    ''' "Absent" in version order, which OfficeInstalled indexes from 0.
    ''' </summary>
    Shared Function OfficeVersion(ByVal sNameApp As String) As Array
        Try
            Dim ListeVersionRegistre As ArrayList = New ArrayList()
            Dim LocalRegistryKey As Microsoft.Win32.RegistryKey

            For iVersion As Integer = 10 To 20

                ' The key is opened read-only and closed right after the presence test.
                LocalRegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\Office\" + iVersion.ToString + ".0\" + sNameApp, False)
                If LocalRegistryKey Is Nothing Then
                    ListeVersionRegistre.Add("Absent")
                Else
                    ListeVersionRegistre.Add("Présent")
                    LocalRegistryKey.Close()
                End If
                LocalRegistryKey = Nothing
            Next iVersion
            Return ListeVersionRegistre.ToArray()
        Catch ex As Exception
            ' On any exception the function returns Nothing, which OfficeInstalled reports as an
            ' unreadable registry.
            OfficeVersion = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Turns a version number into a label; every value outside 10 to 15, including 16 to 20 from
    ''' OfficeVersion, gets the generic label.
    ''' </summary>
    Shared Function GetOfficeName(ByVal v As Integer) As String
        Select Case v
            Case 10
                Return "Office XP, 2001, Version " + v.ToString
            Case 11
                Return "Office 2003, Version " + v.ToString
            Case 12
                Return "Office 2007, Version " + v.ToString
            Case 13
                Return "Ce numéro d'Office n'existe pas, Version " + v.ToString
            Case 14
                Return "Office 2010, Version " + v.ToString
            Case 15
                Return "Office 2013, Version " + v.ToString
            Case Else
                Return "Noname, Version " + v.ToString
        End Select
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Opens the log file with the program the shell associates with its type.
        Process.Start(FichierLog)
    End Sub

    Private Sub CheckBox_attachebackupfile_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_attachebackupfile.CheckedChanged
        ' On verifie la présence du fichier .vcO dans le dossier velrinix_dossiers.

        Dim cibleSavefolder As String
        Dim nameBackup As String

        Try
            ' Message avec 'sytem.vcO'
            cibleSavefolder = Decoding(My.Settings.CheminAcces)
            ' Same derivation of the backup path as in SendRapport; a decoded path shorter than
            ' four characters makes Substring throw and lands in the Catch.
            nameBackup = cibleSavefolder.Substring(0, cibleSavefolder.Length - 4) + "_dossiers\_sytem.vc0"

            ' Nothing happens when the box is being unchecked, and a missing backup file leaves
            ' the box checked without any message.
            If (CheckBox_attachebackupfile.Checked) Then
                If (My.Computer.FileSystem.FileExists(nameBackup)) Then
                    If MsgBox("Une copie récente a été trouvée et sera envoyée.", MsgBoxStyle.YesNo, "Envoyer mon fichier de données") = MsgBoxResult.Yes Then
                    Else
                        ' Unchecking here raises CheckedChanged again, and in that call the
                        ' Checked test is false, so the user is not asked a second time.
                        CheckBox_attachebackupfile.Checked = False
                    End If
                End If
            End If
        Catch ex As Exception
            CheckBox_attachebackupfile.Checked = False
            MsgBox("Aucun fichier n'a été trouvé.", MsgBoxStyle.Exclamation, "Support")
        End Try

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' The terms page is opened only when the server is known to be reachable; otherwise the
        ' standard offline notice is shown.
        If ServeurOnLine Then
            Try
                Process.Start(urlcgv)
            Catch ex As Exception
                langue.message("Impossible d'ouvrir le navigateur" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            End Try
        Else
            informationServeurOffline()
        End If
    End Sub
End Class
