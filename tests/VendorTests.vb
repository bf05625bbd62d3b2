' The vendor server (licence, update, questionnaires, scores) and the support mail, against stubs/Server.
Imports System.Xml.Linq

''' <summary>
''' Exercises the vendor-facing features end to end against the stub server's files in ServerData
''' and the mail stub's output folder MailOut: licence checking, the update window, support mail,
''' questionnaire users and fetched scores. The private helpers drive the real menus and forms, and
''' Pump waits for them, while NewMails and MailText read back what the mail stub wrote. The tests
''' share global state through ClassVelriNix fields, AppSettings and the Shown message list. Each
''' test that changes such state restores it in a Finally block, and each test that opens a practice
''' file closes it with ClosePracticeFile.
''' </summary>
Public Module Vendor

    ' Runs with update.txt of the stand-in saying this version, then puts the shipped file back.
    Private Sub WithServerVersion(version As String, action As Action)
        Dim f = Path.Combine(ServerData, "update.txt")
        ' The shipped contents are read before overwriting, so the Finally can put them back even
        ' when the action fails a check.
        Dim before = File.ReadAllText(f)
        File.WriteAllText(f, "version=" & version)
        Try
            action()
        Finally
            File.WriteAllText(f, before)
        End Try
    End Sub

    ' "Mise a jour disponible !" on a fresh update window (the one shown at start is closed first).
    Private Function OpenUpdateWindow() As velrinix_update
        ' Closing the visible instance first means the menu click below opens the window afresh
        ' instead of finding one already on screen.
        If AppForms.velrinix_update.Visible Then AppForms.velrinix_update.Close()
        Spine.MainWindow().MiseAJourDisponibleToolStripMenuItem.PerformClick()
        Dim u = AppForms.velrinix_update
        ' The lambda captures u, so Pump waits for the very form taken from AppForms after the
        ' click.
        Pump(Function() u.Visible)
        Return u
    End Function

    ' The mails the SMTP stand-in received after the ones listed in "before".
    Private Function NewMails(before As String(), Optional count As Integer = 1) As String()
        ' Pump waits for at least count new .eml files, passing 20 as its second argument. With
        ' count 0 the condition holds at once, so a caller can check that nothing has arrived.
        Pump(Function() Directory.GetFiles(MailOut, "*.eml").Except(before).Count() >= count, 20)
        ' Sorting by path puts the files in a stable order, which the backup test uses by name
        ' order. Files are read as ISO-8859-1 (code page 28591) so each byte maps to one character
        ' and the raw headers survive.
        Return Directory.GetFiles(MailOut, "*.eml").Except(before).OrderBy(Function(f) f).Select(Function(f) File.ReadAllText(f, Text.Encoding.GetEncoding(28591))).ToArray()
    End Function

    ' The mail with its base64 parts (body, attachments) decoded.
    Private Function MailText(eml As String) As String
        ' For each part whose headers declare base64 encoding, the regex skips the remaining
        ' header lines up to the blank line and captures the encoded block. That block is decoded
        ' as UTF-8 and appended to the raw mail, so checks can search headers and decoded content
        ' in one string.
        Return eml & String.Concat(Text.RegularExpressions.Regex.Matches(eml, "content-transfer-encoding: base64\r\n(?:[^\r\n]+\r\n)*\r\n([A-Za-z0-9+/=\r\n]+)", Text.RegularExpressions.RegexOptions.IgnoreCase) _
            .Cast(Of Text.RegularExpressions.Match)().Select(Function(m) Text.Encoding.UTF8.GetString(Convert.FromBase64String(m.Groups(1).Value))))
    End Function

    ' Fichier > Vérouiller, passing on the backup reminder if it is due.
    ' "?" > Demander une assistance, a description, Envoyer.
    Private Function SendSupportMail(Optional backup As Boolean = False) As MailSupport
        ' The support form is reached through this menu item, and Pump waits for it before its
        ' fields are filled.
        Spine.MainWindow().EnvoyerLeJournalDerreurToolStripMenuItem.PerformClick()
        Dim m = AppForms.MailSupport
        Pump(Function() m.Visible)
        m.TextBoxBody.Text = "Le logiciel ne trouve plus mes patients."
        ' The contract box is ticked first, and the Yes answer is queued before the attach box is
        ' ticked, so the confirmation raised by ticking it finds its answer waiting.
        If backup Then
            m.CheckBox_contrat.Checked = True
            Answers.Enqueue(DialogResult.Yes) ' "Une copie récente a été trouvée et sera envoyée."
            m.CheckBox_attachebackupfile.Checked = True
        End If
        ' The form is returned so that callers can wait for its disposal or close it themselves.
        m.BtnSend.PerformClick()
        Return m
    End Function

    <Fact> Public Sub LicenceRefusedByServerClearsStoredLicence()
        Spine.MainWindow()
        Dim s = AppSettings()
        ' The expiry is set 300 days ahead and passed through enigma.Encoding, the form these
        ' settings store. Version is emptied so the check below can tell that the server's reply
        ' was read.
        s.Cle = "VX10-4242-4242" : s.dLimite = enigma.Encoding(Date.Today.AddDays(300).ToString()) : s.typeLicence = "1"
        s.licenceActivation = 2 : s.identifiantWeb = "A1" : s.Version = ""
        Check(Not Global.VelriNix.velrinix.licenceStatus(), "refused")
        ' Version becoming V10.1 shows the call reached and parsed the server, rather than failing
        ' offline.
        Check(ClassVelriNix.ServeurOnLine And s.Version = "V10.1", "the server answered (its <version> was read)")
        Check(s.Cle = "" And s.dLimite = "" And s.typeLicence = "" And s.licenceActivation = 0 And s.identifiantWeb = "", "licence settings cleared")
        Check(Not ClassVelriNix.IsPrntInstall And Not ClassVelriNix.AccesQuestionnaires And ClassVelriNix.ftp_file = "", "unlicensed state")
        Check(Global.VelriNix.velrinix.getDayRemain() = -1, "no expiry left")
    End Sub

    <Fact> Public Sub UpdateWindowOffersNewVersionAndDownloadsIt()
        Dim u = OpenUpdateWindow()
        ' Label2 must name both the served version and the running ClassVelriNix.Version.
        Check(u.btnNext.Enabled And u.Label2.Text.Contains("V10.1") And u.Label2.Text.Contains(ClassVelriNix.Version), "new version offered: " & u.Label2.Text)
        Dim setup = velrinix_update.setupFileName
        ' setupFileName is built from the served version and placed in the Documents folder.
        Check(Path.GetFileName(setup) = "SetupVelriNix_V10.1.exe" And Path.GetDirectoryName(setup) = FileIO.SpecialDirectories.MyDocuments, "file named by the code: " & setup)
        ' The program then quits and starts the installer: the test keeps its windows open, and on
        ' Linux starting the Windows installer fails (message 109), the host's part.
        Dim keepOpen As FormClosingEventHandler = Sub(f, e) e.Cancel = e.CloseReason = CloseReason.ApplicationExitCall
        Dim forms = Application.OpenForms.Cast(Of Form)().ToList()
        ' The handler goes on every form open at this point, the update window included.
        forms.ForEach(Sub(f) AddHandler f.FormClosing, keepOpen)
        ' Shown is emptied so the Pump below only sees messages raised by the click.
        Shown.Clear()
        Try
            u.btnNext.PerformClick()
            Check(Pump(Function() Shown.Any(Function(t) t.Contains("va être fermée"))), "message 108: " & String.Join(" | ", Shown))
            ' A byte-for-byte match with the served file shows that the whole installer was
            ' written to setupFileName.
            Check(File.ReadAllBytes(setup).SequenceEqual(File.ReadAllBytes(Path.Combine(ServerData, "setupVelriNix.exe"))), "the served installer downloaded")
        Finally
            ' The handlers are removed so that later exits close forms normally. The downloaded
            ' file is deleted because it sits in the user's real Documents folder.
            forms.ForEach(Sub(f) RemoveHandler f.FormClosing, keepOpen)
            File.Delete(setup)
            u.Close()
        End Try
    End Sub

    <Fact> Public Sub UpdateWindowSaysUpToDateForSameVersion()
        ' The served version is set to the program's own, so there is nothing newer to offer.
        WithServerVersion(ClassVelriNix.Version, Sub()
                                                     Dim u = OpenUpdateWindow()
                                                     Check(u.Label1.Text = "Cette version est la version actuelle." And Not u.btnNext.Enabled, "up to date: " & u.Label1.Text)
                                                     u.Close()
                                                 End Sub)
    End Sub

    <Fact> Public Sub UpdateWindowWithServerDownSaysUnavailable()
        Dim site = ClassVelriNix.siteweb
        ' Pointing the site at a port where no server is expected makes the version request fail.
        ClassVelriNix.siteweb = "http://127.0.0.1:1/~velrinix/"
        Try
            Dim u = OpenUpdateWindow()
            Check(u.Label1.Text.Contains("momentanément indisponible") And Not u.btnNext.Enabled, "server unavailable: " & u.Label1.Text)
            Check(Not ClassVelriNix.ServeurOnLine, "marked offline")
            u.Close()
        Finally
            ClassVelriNix.siteweb = site
            ' ServeurOnLine is reset by hand because the failed request set it to False.
            ClassVelriNix.ServeurOnLine = True
        End Try
    End Sub

    <Fact> Public Sub SupportMailReachesServerWithDiagnosticsAndLog()
        ' A practice file is opened because the mail carries database diagnostics.
        Dim vcb = MakeVcb("support", "secret77")
        OpenWith(vcb, "secret77")
        ' The client address becomes the envelope sender, while the recipient and the
        ' authenticating user checked below are not set by the test.
        AppSettings.emailclient = "psy@cabinet.example"
        ' Existing mails are listed first so that NewMails reports only this test's mail.
        Dim before = Directory.GetFiles(MailOut)
        Shown.Clear()
        Try
            SendSupportMail()
            Dim mail = NewMails(before).Single()
            Dim body = MailText(mail)
            Check(mail.Contains("X-Envelope-From: <psy@cabinet.example>") And mail.Contains("X-Envelope-To: <contact@logiciel-cabinet.example>") And mail.Contains("X-Auth-User: auto-support@logiciel-cabinet.example"), "envelope: " & mail)
            ' The report joins its lines with a bare CR, so the expected strings use vbCr.
            Check(body.Contains("Le Client rapporte le problème suivant : " & vbCr & "Le logiciel ne trouve plus mes patients."), "description: " & body)
            ' No expiry is stored in this state, so the licence part reports the missing dLimite
            ' parameter.
            Check(body.Contains("**** INFORMATION LICENCE UTILISATEUR ******." & vbCr & "Le paramètre dLimite n'existe pas."), "licence part")
            Check(body.Contains("La structure de la base de données est saine.") And body.Contains("La base est à jour de la version 8."), "database diagnostics")
            ' The attachment name appears in the raw headers, while the log's text is only
            ' readable after decoding, so both mail and body are searched.
            Check(mail.Contains("name=log.velrinix.txt") And body.Contains("Nouvelle session VelriNix"), "log attached")
            Check(Pump(Function() Shown.Any(Function(t) t.StartsWith("Message envoyé au support"))), "sent message: " & String.Join(" | ", Shown))
        Finally
            AppSettings.emailclient = ""
            ClosePracticeFile()
        End Try
    End Sub

    <Fact> Public Sub SupportMailWithoutAddressShowsError()
        ' With no client address, sending fails and the error comes back through Shown rather than
        ' as an exception.
        AppSettings.emailclient = ""
        Dim before = Directory.GetFiles(MailOut)
        Shown.Clear()
        Dim m = SendSupportMail()
        Check(Pump(Function() Shown.Any(Function(t) t.StartsWith("Echec de l'envoir du rapport d'erreur"))), "error shown: " & String.Join(" | ", Shown))
        ' With count 0, NewMails returns at once, and any mail present at that moment fails the
        ' check.
        Check(NewMails(before, 0).Length = 0, "no mail sent")
        ' The form is still open after the failure, so the test closes it.
        m.Close()
    End Sub

    ' The backup goes with the mail the user chose it for, not with the next one.
    <Fact> Public Sub SupportMailAttachesBackupOnlyWhenAsked()
        Dim vcb = MakeVcb("avecsauvegarde", "secret77")
        OpenWith(vcb, "secret77")
        ' The backup is placed as _sytem.vc0 in a folder named after the practice file with
        ' _dossiers appended. It is written only if absent, so an existing file is kept.
        Dim backup = Path.Combine(Path.ChangeExtension(vcb, Nothing) & "_dossiers", "_sytem.vc0")
        Directory.CreateDirectory(Path.GetDirectoryName(backup))
        If Not File.Exists(backup) Then File.WriteAllText(backup, "sauvegarde")
        AppSettings.emailclient = "psy@cabinet.example"
        Dim before = Directory.GetFiles(MailOut)
        Try
            Dim first = SendSupportMail(backup:=True)
            ' Waiting for the first form to be disposed lets it finish sending before the second
            ' send reuses the AppForms entry.
            Pump(Function() first.IsDisposed, 20)
            SendSupportMail()
            ' Two new mails are expected, and index 0 must be the one sent with the backup.
            Dim mails = NewMails(before, 2)
            Check(mails(0).Contains("name=_sytem.vc0") And MailText(mails(0)).Contains("/!\ Le client a envoyé une copie de sa base de données."), "backup with the first mail")
            Check(Not mails(1).Contains("_sytem.vc0"), "no backup with the second mail")
        Finally
            AppSettings.emailclient = ""
            ClosePracticeFile()
        End Try
    End Sub

    <Fact> Public Sub PreferencesListsQuestionnaireUsers()
        OpenWith(MakeVcb("questionnaires", "secret77"), "secret77")
        ' What a licence from the server would set (the stand-in never grants one).
        ClassVelriNix.IsPrntInstall = True : ClassVelriNix.AccesQuestionnaires = True : ClassVelriNix.ftp_file = "A1"
        Try
            Spine.MainWindow().OptionsToolStripMenuItem.PerformClick()
            Dim p = AppForms.frmPreference
            ' The window must be shown and BtnGetUser enabled under the flags set above.
            Check(Pump(Function() p.Visible) And p.BtnGetUser.Enabled, "questionnaire tab usable")
            p.TabControl1.SelectedTab = p.Questionnaire
            p.BtnGetUser.PerformClick()
            ' ListBox1 holds the logins still in progress and ListBox2 the finished ones, in the
            ' order given, with ftp_file set to A1.
            Check(p.ListBox1.Items.Cast(Of String).SequenceEqual({"mmartin", "pdurand"}), "in progress: " & String.Join(",", p.ListBox1.Items.Cast(Of String)))
            Check(p.ListBox2.Items.Cast(Of String).SequenceEqual({"jdupont"}), "finished: " & String.Join(",", p.ListBox2.Items.Cast(Of String)))
            p.Close()
        Finally
            ClassVelriNix.IsPrntInstall = False : ClassVelriNix.AccesQuestionnaires = False : ClassVelriNix.ftp_file = ""
            ClosePracticeFile()
        End Try
    End Sub

    <Fact> Public Sub PatientQuestionnaireStatusLabels()
        ' The status depends on both the patient name and ftp_file. With A1, the three names give
        ' three different labels.
        ClassVelriNix.ftp_file = "A1"
        Try
            Check(ClassVelriNix.isPatientHaveQuestionnaire("L Bernard") = langue.label(504), "0: none given")
            Check(ClassVelriNix.isPatientHaveQuestionnaire("J Dupont") = langue.label(505), "1: finished")
            Check(ClassVelriNix.isPatientHaveQuestionnaire("M Martin") = langue.label(506), "2: in progress")
            ' Another ftp_file value yields the answer that maps to label 507, even for the
            ' patient finished under A1.
            ClassVelriNix.ftp_file = "Z9"
            Check(ClassVelriNix.isPatientHaveQuestionnaire("J Dupont") = langue.label(507), "other answer (-1): not available")
        Finally
            ClassVelriNix.ftp_file = ""
        End Try
    End Sub

    <Fact> Public Sub ScoresOfALoginFetchedIntoResultsXml()
        Try
            ' Scores writes what it fetched to MyDocumentFolderResultXML, which is then parsed.
            ' The Finally deletes it so that a later run cannot pass on a stale copy.
            GetXML.Scores("jdupont")
            Dim x = XDocument.Load(ClassVelriNix.MyDocumentFolderResultXML)
            ' The root must hold a passation element carrying the login and exactly four reponse
            ' elements.
            Check(x.Root.Element("passation").Element("login").Value = "jdupont" And x.Root.Elements("reponse").Count() = 4, "results.xml of jdupont: " & x.ToString())
        Finally
            File.Delete(ClassVelriNix.MyDocumentFolderResultXML)
        End Try
    End Sub
End Module
