' Manual backup on closing, restore, automatic backup, splash, help and link menus, file association.
Imports System.Reflection

Public Module Backups

    ' Answers ManualBackup's question with OK.
    Private Sub AcceptBackup()
        Dialogs.Add(Function(f)
                        If Not TypeOf f Is ManualBackup Then Return False
                        CType(f, ManualBackup).OK_Button.PerformClick()
                        Return True
                    End Function)
    End Sub

    ''' <summary>
    ''' Always returns True, so it can end an AndAlso chain: the cancel then happens only when the
    ''' tests before it hold, because AndAlso stops at the first False.
    ''' </summary>
    Private Function Cancel(f As Form) As Boolean
        f.DialogResult = DialogResult.Cancel
        Return True
    End Function

    ' Answers the next folder dialog with this folder.
    Private Sub ChooseFolder(folder As String)
        Dialogs.Add(Function(f)
                        Dim owner = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
                        If owner Is Nothing OrElse Not TypeOf owner.GetValue(f) Is FolderBrowserDialog Then Return False
                        CType(owner.GetValue(f), FolderBrowserDialog).SelectedPath = folder
                        f.DialogResult = DialogResult.OK
                        Return True
                    End Function)
    End Sub

    ' A practice file with an attachments folder, opened, then closed with a backup due.
    Private Function CloseWithBackupDue(name As String, zipPath As String) As String
        Dim vcb = MakeVcb(name, "secret77")
        Directory.CreateDirectory(Path.Combine(Work, name & "_dossiers", "Dupont_Jean"))
        File.WriteAllText(Path.Combine(Work, name & "_dossiers", "Dupont_Jean", "note.txt"), "pièce jointe")
        OpenWith(vcb, "secret77")
        ' The last backup is 30 days old and the interval is 7 days, so closing finds a backup due
        ' and asks the manual backup question.
        AppSettings.MakeManualBackup = True
        AppSettings.DaysInterBackup = "7"
        AppSettings.LastDateBackup = Now.AddDays(-30)
        ' In this single-line If, both calls come after Then. Accepting the question and choosing
        ' the zip file are queued in that order only when a path is given.
        If zipPath IsNot Nothing Then AcceptBackup() : ChooseFile(zipPath)
        If zipPath Is Nothing Then Dialogs.Add(Function(f) TypeOf f Is ManualBackup AndAlso Cancel(f))
        Spine.MainWindow().mnuFermerCabinet.PerformClick()
        ' Pumps until the Dialogs list is empty, so the checks that follow run once the queued
        ' answers have all been taken.
        Pump(Function() Dialogs.Count = 0)
        Return vcb
    End Function

    <Fact> Public Sub ManualBackupOnClosingHoldsFileAndFolder()
        Dim target = Path.Combine(Work, "sauvegardes", "cab-sauvegarde.zip")
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        CloseWithBackupDue("sauve", target)
        Check(File.Exists(target), "backup written")
        Using z = Ionic.Zip.ZipFile.Read(target)
            ' The archive must hold the file itself and the note from its _dossiers folder. Entry
            ' names are matched by suffix, so the folder prefix inside the zip can be anything.
            Check(z.EntryFileNames.Contains("sauve.vcb") And z.EntryFileNames.Any(Function(n) n.EndsWith("Dupont_Jean/note.txt")), "x.vcb and the _dossiers folder: " & String.Join(",", z.EntryFileNames))
        End Using
        ' The backup must have been dated within the last 5 minutes, and its target path must be
        ' remembered as the last backup folder.
        Check(AppSettings.LastFolderBackup = target And (Now - AppSettings.LastDateBackup).TotalMinutes < 5, "backup date and folder saved")
        Spine.MainWindow().StripStatus()
        Check(Spine.MainWindow().Backup_label.Text.Contains("< 24H"), "status strip follows: " & Spine.MainWindow().Backup_label.Text)
    End Sub

    <Fact> Public Sub CancelledBackupWritesNothing()
        CloseWithBackupDue("annule", Nothing)
        ' Searches every folder under Work for a zip named after this file, so a backup written
        ' anywhere there fails the check.
        Check(Not Directory.GetFiles(Work, "annule*.zip", SearchOption.AllDirectories).Any(), "no zip")
        Spine.MainWindow().StripStatus()
        Check(Spine.MainWindow().Backup_label.Text.Contains("Pas de sauvegarde récente"), "warning kept")
    End Sub

    <Fact> Public Sub RestoreExtractsAndOpens()
        Dim target = Path.Combine(Work, "restaurer.zip")
        ' First makes a real backup of the file named origine, which the restore then reads.
        Dim vcb = CloseWithBackupDue("origine", target)
        Dim folder = Path.Combine(Work, "restauration")
        Directory.CreateDirectory(folder)
        ChooseFile(target) : ChooseFolder(folder)
        Shown.Clear()
        Spine.MainWindow().RestaurerÀPartirDuneSauvegardeToolStripMenuItem.PerformClick()
        Check(Shown.Any(Function(s) s.Contains("correctement installée")), "restored: " & String.Join("|", Shown))
        Dim restored = Path.Combine(folder, "origine.vcb")
        Check(File.Exists(restored) And File.Exists(Path.Combine(folder, "origine_dossiers", "Dupont_Jean", "note.txt")), "files extracted")
        ' The stored path is kept encoded, so it is decoded before being compared with the
        ' extracted file.
        Check(enigma.Decoding(AppSettings.CheminAcces) = restored, "stored path on the restored file")
        ' The password is queued before the open click, which asks for it.
        TypePassword("secret77")
        Spine.MainWindow().mnuOuvrirLeCabinet.PerformClick()
        Check(AppForms.Consultations.Visible, "restored file opens")
        Spine.MainWindow().mnuFermerCabinet.PerformClick()
    End Sub

    <Fact> Public Sub RestoreRefusesOtherZipAndIgnoresCancel()
        Dim other = Path.Combine(Work, "autre.zip")
        ' A password-protected zip that holds only a.txt, so it cannot pass as a program backup.
        Using z As New Ionic.Zip.ZipFile() With {.Password = "autre"}
            z.AddEntry("a.txt", "rien")
            z.Save(other)
        End Using
        ' The stored path is cleared before the restore is tried.
        AppSettings.CheminAcces = ""
        ChooseFile(other)
        Shown.Clear()
        Spine.MainWindow().RestaurerÀPartirDuneSauvegardeToolStripMenuItem.PerformClick()
        Check(Shown.Any(Function(s) s.Contains("n'est pas une archive VelriNix valide")), "not a backup")
        ' Cancels the first form that has a button labelled Open, so the second restore click ends
        ' at the file dialog.
        Dialogs.Add(Function(f) f.Controls.OfType(Of Button)().Any(Function(b) b.Text = "Open") AndAlso Cancel(f))
        Shown.Clear()
        Spine.MainWindow().RestaurerÀPartirDuneSauvegardeToolStripMenuItem.PerformClick()
        Check(Shown.Count = 0, "a cancelled dialog says nothing")
    End Sub

    <Fact> Public Sub AutomaticBackupOncePerDay()
        ' Creating the practice file must already leave the encrypted .vc0 archive in its
        ' _dossiers folder. The first check stands on that.
        Dim vcb = MakeVcb("auto", "secret77")
        Dim vc0 = Path.Combine(Work, "auto_dossiers", "_sytem.vc0")
        Check(Ionic.Zip.ZipFile.IsZipFile(vc0), "written on closing")
        Using z = Ionic.Zip.ZipFile.Read(vc0)
            Check(z.Entries.All(Function(e) e.Encryption = Ionic.Zip.EncryptionAlgorithm.WinZipAes256), "AES-encrypted")
        End Using
        ' The archive is dated 1 hour back. A close on the same day must leave that date, which is
        ' older than 30 minutes.
        File.SetLastWriteTime(vc0, Now.AddHours(-1))
        OpenWith(vcb, "secret77")
        ' Manual backup is turned off so that closing asks no question. Only the automatic archive
        ' is then tested.
        AppSettings.MakeManualBackup = False
        Spine.MainWindow().mnuFermerCabinet.PerformClick()
        Check(File.GetLastWriteTime(vc0) < Now.AddMinutes(-30), "not again the same day")
        ' The archive is dated 2 days back. The next close must rewrite it, leaving a date within
        ' the last 5 minutes.
        File.SetLastWriteTime(vc0, Now.AddDays(-2))
        OpenWith(vcb, "secret77")
        Spine.MainWindow().mnuFermerCabinet.PerformClick()
        Check(File.GetLastWriteTime(vc0) > Now.AddMinutes(-5), "again a day later")
    End Sub

    <Fact> Public Sub CleanDossierPatientArchivesInactiveAndDropsEmpty()
        Dim vcb = MakeVcb("menage", "secret77")
        Dim dossiers = Path.Combine(Work, "menage_dossiers")
        ' Three cases: Vide_Paul is empty, Vide_Marc holds only an empty subfolder, and Durand_Ana
        ' holds a file and belongs to a patient inserted as inactive.
        Directory.CreateDirectory(Path.Combine(dossiers, "Vide_Paul"))
        Directory.CreateDirectory(Path.Combine(dossiers, "Vide_Marc", "courriers"))
        Directory.CreateDirectory(Path.Combine(dossiers, "Durand_Ana"))
        File.WriteAllText(Path.Combine(dossiers, "Durand_Ana", "cr.txt"), "compte rendu")
        OpenWith(vcb, "secret77")
        Global.VelriNix.SQL.connex("insert into PatientNew (Nom, Prenom, Actif) values ('Durand', 'Ana', false)")
        Check(zip.CleanDossierPatient(), "clean ran")
        Check(Not Directory.Exists(Path.Combine(dossiers, "Vide_Paul")) And Not Directory.Exists(Path.Combine(dossiers, "Vide_Marc")) And
              Not Directory.Exists(Path.Combine(dossiers, "Durand_Ana")), "empty dropped (also with an empty subfolder), inactive archived")
        Using z = Ionic.Zip.ZipFile.Read(Path.Combine(dossiers, "inactifs.zip"))
            Check(z.EntryFileNames.Any(Function(n) n.EndsWith("Durand_Ana/cr.txt")), "in inactifs.zip")
        End Using
        Spine.MainWindow().mnuFermerCabinet.PerformClick()
    End Sub

    <Fact> Public Sub SplashShowsProgramInfo()
        Dim app = Global.VelriNix.My.MyProject.Application
        ' OnCreateSplashScreen is non-public, so it is called through reflection. That call is
        ' what fills SplashScreen for the cast below.
        app.GetType().GetMethod("OnCreateSplashScreen", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim s = CType(app.SplashScreen, SplashWait)
        s.Show()
        ' The version label must contain the major number of the assembly version, and the title
        ' must not be empty.
        Check(s.ApplicationTitle.Text <> "" And s.Version.Text.Contains(CStr(app.Info.Version.Major)), "title and version: " & s.Version.Text)
        s.Close()
    End Sub

    <Fact> Public Sub HelpMenuAndStatusLinks()
        Dim f = Spine.MainWindow()
        ' Browser gives a file path for each address. The checks treat the existence of that file
        ' as the address having been opened.
        Dim support = Browser(ClassVelriNix.sitetech), videos = Browser(ClassVelriNix.chaineYouTube)
        Shown.Clear()
        f.AssistanceTechniqueToolStripMenuItem.PerformClick()
        ' The support page must not appear while Pump waits with its limit of 2, which then
        ' returns False. Only the licence message is shown.
        Check(Shown.Any(Function(s) s.Contains("enregistrer votre logiciel")) And Not Pump(Function() File.Exists(support), 2), "FAQ alone, behind the licence: " & String.Join("|", Shown))
        f.VidéosDeFormationsToolStripMenuItem.PerformClick()
        Check(Pump(Function() File.Exists(videos)), "videos handed to the browser")
        ' The backup label with no backup yet, then with a folder that Mono cannot open: the program goes on.
        Dim last = AppSettings.LastFolderBackup
        AppSettings.LastFolderBackup = ""
        f.Backup_label.PerformClick()
        AppSettings.LastFolderBackup = Path.Combine(Work, "x.zip")
        f.Backup_label.PerformClick()
        ' The earlier value is put back, so later tests see the same last backup folder.
        AppSettings.LastFolderBackup = last
    End Sub

    <Fact> Public Sub FileAssociationInRegistry()
        ' With False, a missing key raises no error, so a clean machine passes too.
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree(".vcb", False) ' Mono keeps its registry between runs
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("vcb", False)
        Check(openWithMe.CreateAssociatedVCB(), "association written")
        ' The extension's default value names the ProgID. The open command is then read under that
        ' ProgID and checked for the executable path and the %l argument.
        Dim progId = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(".vcb").GetValue("").ToString()
        Dim command = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(progId & "\shell\open\command").GetValue("").ToString()
        Check(command.Contains(Application.ExecutablePath) And command.Contains("%l"), "command under the ProgID the extension names")
        ' The lookup by extension must return exactly the command string that was written.
        Check(openWithMe.getApplicationForExtension("vcb") = command, "read back")
    End Sub
End Module
