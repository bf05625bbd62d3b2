' Start, licence window, practice file life (new, open, check, close), about box.
Public Module Spine

    ' The main window as the program starts it: MainForm is the default instance of frmMain.
    Public Function MainWindow() As frmMain
        ' The default form instance comes from My.Forms, which creates a new one on access when
        ' none exists or the old one was disposed. Showing it only when hidden lets every test
        ' reuse the same window.
        Dim f = AppForms.frmMain
        If Not f.Visible Then f.Show()
        ' Pump waits up to 10 seconds for the handle. The extra DoEvents then runs messages still
        ' pending from the first display.
        Pump(Function() f.IsHandleCreated)
        Application.DoEvents()
        Return f
    End Function

    <Fact> Public Sub StartShowsMenusStatusAndUnlicensedWindow()
        Dim f = MainWindow()
        Check(f.mnuMenu.DropDownItems.Contains(f.NouveauToolStripMenuItem) And f.NouveauToolStripMenuItem.Enabled, "Fichier > Nouveau enabled")
        Check(f.Version_label.Text <> "" And f.Backup_label.Text <> "" And f.licence_label.Text <> "", "status labels filled")
        ' No licence is active where the tests run, so the status must be refused from the start.
        Check(Not Global.VelriNix.velrinix.licenceStatus(), "licence refused")
        Check(f.Message456.Text.Contains("n'est pas activé") And f.Message456.BackColor = Drawing.Color.Red, "red unlicensed message")
        Check(Pump(Function() AppForms.Licence8.Visible), "Licence8 shown")
    End Sub

    <Fact> Public Sub LicenceWindowRefusesWrongCodes()
        MainWindow()
        Dim l = AppForms.Licence8
        l.Show()
        l.TxtCode.Text = "ABCDEF-123456"
        l.TxtEmail.Text = "psy@example.org"
        ' Shown is emptied before each click, so the Pump below waits for a message raised by that
        ' click only. Pump returns False after 10 seconds, which fails the Check.
        Shown.Clear()
        l.BtnTelephone.PerformClick()
        Check(Pump(Function() Shown.Count > 0), "a message after the phone code")
        Check(Not Global.VelriNix.velrinix.licenceStatus(), "wrong phone code refused")
        l.TxtCle.Text = "0000-0000-0000"
        Shown.Clear()
        l.BtnActivation.PerformClick()
        Check(Pump(Function() Shown.Any(Function(s) s.Contains("échoué") Or s.Contains("Incorrecte"))), "online activation refused: " & String.Join(" | ", Shown))
        Check(Not Global.VelriNix.velrinix.licenceStatus(), "still unlicensed")
    End Sub

    <Fact> Public Sub AboutBoxFromHelpMenu()
        Dim f = MainWindow()
        f.AProposDeVelriNixToolStripMenuItem.PerformClick()
        Dim a = AppForms.AboutBox
        Check(Pump(Function() a.Visible), "AboutBox shown")
        Check(a.LblVersion.Text.Contains(Global.VelriNix.My.MyProject.Application.Info.Version.ToString()), "version shown")
        a.Close()
    End Sub
End Module

' A practice file made the way the program makes one: the cab.vsc template, its password, then encrypted to x.vcb.
Public Module PracticeFiles
    Public Function MakeVcb(name As String, password As String, Optional change As String = Nothing) As String
        Dim mdb = Path.Combine(Work, name & ".mdb")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cab.vsc"), mdb, True)
        ' In DAO's OpenDatabase, the True opens the template exclusively, which NewPassword
        ' requires, and the False opens it for writing.
        Dim db = New DAO.DBEngine().OpenDatabase(mdb, True, False, "MS Access;PWD=" & enigma.defaultPass)
        db.NewPassword(enigma.defaultPass, password)
        db.Close()
        ' Both settings hold enigma-encoded values, the same form OpenWith writes.
        AppSettings.CheminAcces = enigma.Encoding(mdb)
        AppSettings.Acces = enigma.Encoding(password)
        ' The optional SQL runs on the plain .mdb before it is encrypted, through a connection
        ' string built from the settings just written. The old-structure test uses it to drop a
        ' column.
        If change IsNot Nothing Then
            Global.VelriNix.SQL.STRING_CONNEXION = ClassVelriNix.GetStringConnexion()
            Global.VelriNix.SQL.connex(change)
        End If
        ' CryptFile takes no argument and runs right after the settings point at the new file. The
        ' path returned is the .vcb beside the .mdb.
        fichier.CryptFile()
        Return Path.ChangeExtension(mdb, ".vcb")
    End Function

    ''' <summary>
    ''' Returns the shared My.Settings default instance, so values written here are those the
    ''' program reads.
    ''' </summary>
    Friend Function AppSettings() As Global.VelriNix.My.MySettings
        Return Global.VelriNix.My.MySettings.Default
    End Function

    ' Answers the password prompt of Fichier > Ouvrir.
    Public Sub TypePassword(password As String)
        ' Returns False on any other form, leaving it for other handlers. AnswerDialogs removes
        ' the handler after its single use.
        Dialogs.Add(Function(f)
                        If Not TypeOf f Is DialogPassWord Then Return False
                        CType(f, DialogPassWord).TextBox1.Text = password
                        CType(f, DialogPassWord).OK_Button.PerformClick()
                        Return True
                    End Function)
    End Sub

    ' Fichier > Vérouiller, declining the backup reminder that closing may show.
    Public Sub ClosePracticeFile()
        Dim decline As Func(Of Form, Boolean) = Function(f)
                                                    If Not TypeOf f Is ManualBackup Then Return False
                                                    f.DialogResult = DialogResult.Cancel
                                                    Return True
                                                End Function
        Dialogs.Add(decline)
        Spine.MainWindow().mnuFermerCabinet.PerformClick()
        ' Removed in case no backup reminder appeared, so it cannot catch one shown by a later
        ' test.
        Dialogs.Remove(decline)
    End Sub

    ' Fichier > Ouvrir on the stored path, with this password.
    Public Sub OpenWith(vcb As String, password As String)
        AppSettings.CheminAcces = enigma.Encoding(vcb)
        ' The stored password is cleared, and the password comes only from the handler queued
        ' next.
        AppSettings.Acces = ""
        TypePassword(password)
        Spine.MainWindow().mnuOuvrirLeCabinet.PerformClick()
        ' Waits up to 10 seconds until the password handler has been used.
        Pump(Function() Dialogs.Count = 0)
    End Sub
End Module

''' <summary>
''' Practice files are made by MakeVcb under Work, which Main empties at start, so fixed names such
''' as "ouvrir" cannot meet files from an earlier run.
''' </summary>
Public Module PracticeFileLife

    <Fact> Public Sub WizardCreatesProtectedFile()
        Dim f = Spine.MainWindow()
        f.NouveauToolStripMenuItem.PerformClick()
        Dim w = AppForms.Started
        Check(Pump(Function() w.Visible And w.TextBox_licenceEULA.Text.Contains("LICENCE")), "wizard shows the EULA")
        w.Btn_Accepte.PerformClick()
        Dim vcb = Path.Combine(Work, "assistant.vcb")
        ' Queued before Btn_SaveFile because the save dialog is modal and is answered from the
        ' timer.
        ChooseFile(vcb)
        w.Btn_SaveFile.PerformClick()
        Check(w.Panel2.Visible, "password step")
        w.mdp1.Text = "motdepasse1" : w.mdp2.Text = "motdepasse2"
        w.Btn_next2.PerformClick()
        ' The mismatch sets an ErrorProvider text on the second password box and keeps the wizard
        ' on the password step.
        Check(w.ErrorProvider1.GetError(w.mdp2) <> "" And w.Panel2.Visible, "mismatch refused")
        w.mdp2.Text = "motdepasse1"
        w.Btn_next2.PerformClick()
        w.chk_age.Checked = True : w.chk_liberal.Checked = True : w.txtbox_devise.Text = "€"
        w.Btn_next3.PerformClick()
        Check(w.Panel4.Visible, "billing step")
        w.txtcabinet_nom.Text = "Cabinet Test" : w.txtcabinet_tel.Text = "0102030405" : w.txtcabinet_siren.Text = "123456789"
        w.Btn_next4.PerformClick()
        Check(w.Panel5.Visible, "last step")
        w.Button1.PerformClick()
        Check(File.Exists(vcb) And Not File.Exists(Path.ChangeExtension(vcb, ".mdb")), "only x.vcb is left")
        OpenWith(vcb, "motdepasse1")
        Check(Global.VelriNix.settings.GetValue_settings("dgv_age") = "True" And Global.VelriNix.settings.GetValue_settings("v8_devise") = "€", "options in the settings table")
        Check(Global.VelriNix.settings.GetValue_settings("nom_cabinet") = "Cabinet Test" And Global.VelriNix.settings.GetValue_settings("siren") = "123456789", "practice identity stored for Options and invoices")
        f.mnuFermerCabinet.PerformClick()
    End Sub

    <Fact> Public Sub OpenShowsWorkingWindowAndLockEncryptsAgain()
        Dim f = Spine.MainWindow()
        Dim vcb = MakeVcb("ouvrir", "secret77")
        Dim mdb = Path.ChangeExtension(vcb, ".mdb")
        OpenWith(vcb, "secret77")
        Dim c = AppForms.Consultations
        Check(c.Visible And c.MdiParent Is f And c.Text = "Cabinet : " & mdb, "working window: " & c.Text)
        ' While the file is open, only the decrypted .mdb exists. The form title shows its path.
        Check(File.Exists(mdb) And Not File.Exists(vcb), "decrypted while open")
        f.mnuFermerCabinet.PerformClick()
        Pump(Function() Not c.Visible)
        Check(File.Exists(vcb) And Not File.Exists(mdb), "only x.vcb remains after Vérouiller")
        ' Closing clears both stored settings, so no path or password stays behind for the next
        ' open.
        Check(AppSettings.CheminAcces = "" And AppSettings.Acces = "", "path and password cleared")
    End Sub

    <Fact> Public Sub QuitEncryptsAndClosesMainWindow()
        Dim vcb = MakeVcb("quitter", "secret77")
        OpenWith(vcb, "secret77")
        Dim f = Spine.MainWindow()
        f.QuitterToolStripMenuItem.PerformClick()
        ' After the main window is disposed, MainWindow in a later test gets a new default
        ' instance from My.Forms.
        Check(Pump(Function() f.IsDisposed), "main window closed")
        Check(File.Exists(vcb) And Not File.Exists(Path.ChangeExtension(vcb, ".mdb")), "only x.vcb remains after Quitter")
    End Sub

    <Fact> Public Sub FreeTextMessagesShow()
        Shown.Clear()
        langue.message("Impossible d'ouvrir le navigateur", MsgBoxStyle.Exclamation)
        ' Shown entries are "caption: text", so EndsWith checks the text whatever caption the
        ' message box has.
        Check(Shown.Any(Function(s) s.EndsWith("Impossible d'ouvrir le navigateur")), "free text shown")
    End Sub

    <Fact> Public Sub WrongPasswordLeavesFileIntact()
        Dim vcb = MakeVcb("mauvais", "secret77")
        Dim before = File.ReadAllBytes(vcb)
        Shown.Clear()
        OpenWith(vcb, "pasLeBon")
        Check(Pump(Function() Shown.Any(Function(s) s.Contains("Mot de passe incorrect"))), "refused: " & String.Join("|", Shown))
        ' Comparing the bytes read before the attempt shows the refused open neither rewrote nor
        ' decrypted the file.
        Check(File.ReadAllBytes(vcb).SequenceEqual(before) And Not File.Exists(Path.ChangeExtension(vcb, ".mdb")), "x.vcb intact")
        Check(Not AppForms.Consultations.Visible, "no working window")
    End Sub

    <Fact> Public Sub OldStructureIsRepairedOnOpen()
        Dim vcb = MakeVcb("ancien", "secret77", "ALTER TABLE PatientNew DROP COLUMN V5_structure")
        ' The column is dropped before encryption, and the Yes answers the first message box shown
        ' while opening, so the repair is accepted.
        Answers.Enqueue(DialogResult.Yes)
        OpenWith(vcb, "secret77")
        Check(AppForms.Consultations.Visible, "opened after the repair")
        Check(BddVerif.CheckBDD(False) = 0, "structure now up to date")
        Spine.MainWindow().mnuFermerCabinet.PerformClick()
    End Sub

    <Fact> Public Sub StartWithFileArgumentOpensIt()
        Dim vcb = MakeVcb("argument", "secret77")
        ' Starts this same test assembly under mono with the .vcb path as argument. Main turns an
        ' argument ending in ".vcb" into the filter ".Child", so only the Child tests run, and the
        ' exit code is 0 only if at least one passes and none fails.
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & GetType(Runner).Assembly.Location & """ """ & vcb & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The output is read to the end before waiting, so the child cannot block on a full output
        ' pipe. The output also goes into the failure message.
        Dim output = p.StandardOutput.ReadToEnd()
        Check(p.WaitForExit(60000) AndAlso p.ExitCode = 0, "the child run opened the file: " & output)
    End Sub

    ' Runs in the child process started with x.vcb as argument: frmMain's Load opens it after the password.
    <Fact> Public Sub ChildOpensArgument()
        ' Queued before the main window is first shown, because frmMain's Load opens the argument
        ' and asks for its password.
        TypePassword("secret77")
        Spine.MainWindow()
        Check(Pump(Function() AppForms.Consultations.Visible), "working window opened from the argument")
    End Sub
End Module
