' The Options window (frmPreference), opened by Fichier > Options with a practice file open.
Imports VelriNix.SQL

''' <summary>
''' Runner finds tests by reflection among public shared methods marked Fact, so each test here must
''' stay Public. Each test also opens its own practice file under a distinct name, so no test
''' depends on what another one stored.
''' </summary>
Public Module Preferences

    ' A practice file made for the test (sql run in it first), opened, then Fichier > Options.
    Private Function Options(name As String, Optional sql As String = Nothing) As frmPreference
        ' Every file is made with the same password, so the refusal test can check that "secret77"
        ' is still the stored password after each refused change.
        OpenWith(MakeVcb(name, "secret77", sql), "secret77")
        Return Reopen()
    End Function

    Private Function Reopen() As frmPreference
        ' Options is opened through the main window's menu, as a user would open it, rather than
        ' by showing the form directly.
        Spine.MainWindow().OptionsToolStripMenuItem.PerformClick()
        Dim p = AppForms.frmPreference
        ' The form appears only once the message loop has run. Pump processes events until it is
        ' visible or its default 10 seconds pass.
        Pump(Function() p.Visible)
        Return p
    End Function

    ' Closes the window and the file (Vérouiller) without the backup reminder.
    Private Sub Done(p As frmPreference)
        ' The password test has already hidden the window by the time Done runs. Close is skipped
        ' in that case and only the file is closed.
        If p.Visible Then p.Close()
        ' This must come before the closing click, so the recent date is already in place when the
        ' file is closed.
        AppSettings.LastDateBackup = Now
        Spine.MainWindow().mnuFermerCabinet.PerformClick()
    End Sub

    Private Function Setting(name As String) As String
        ' This reads back what a button stored in the open file's settings table, not what a
        ' control currently shows.
        Return settings.GetValue_settings(name)
    End Function

    <Fact> Public Sub LoadShowsValuesAndKeepsLicenceGates()
        ' There is no dgv_zip row, so the check below also shows that a missing setting loads as
        ' an unchecked box.
        Dim p = Options("pref_load", "INSERT INTO settings VALUES ('nom_cabinet','Cabinet Alpha',''), ('dgv_age','True',''), ('max_fileactive','55',''), ('reference_prefixe','RC',''), ('reference_numero','42','')")
        Check(p.txtcabinet_nom.Text = "Cabinet Alpha" And p.chk_age.Checked And Not p.chk_zip.Checked And p.TextBox_MaxFA.Text = "55", "settings rows shown")
        Check(p.txt_ref_prefixe.Text = "RC" And p.txt_ref_num.Text = "42", "deposit reference shown")
        ' These three controls come from the application settings, not from the file's settings
        ' table.
        Check(p.MaskedTextBox1.Text = AppSettings.DaysInterBackup And p.CheckBox1.Checked = AppSettings.alert And p.txtBoxPref1.Text = AppSettings.appelmasque, "My.Settings shown")
        ' Without AccesQuestionnaires the Questionnaire page is removed at load, leaving eight
        ' pages.
        Check(Not p.TabControl1.TabPages.Contains(p.Questionnaire) And p.TabControl1.TabPages.Count = 8, "questionnaire tab removed without AccesQuestionnaires")
        Check(Not p.BtnGetUser.Enabled And Not p.CheckBox2.Enabled And Not p.ListBox1.Enabled, "questionnaire controls need IsPrntInstall")
        Done(p)
    End Sub

    <Fact> Public Sub PasswordChangedAndFileReopensWithIt()
        ' The path is kept so the same file can be opened again after it is closed.
        Dim vcb = MakeVcb("pref_mdp", "secret77")
        OpenWith(vcb, "secret77")
        Dim p = Reopen()
        p.txtBoxActualPass.Text = "secret77" : p.txtBoxNewMdP.Text = "nouveau88" : p.txtBoxNewMdP2.Text = "nouveau88"
        ' The list is emptied so only the message boxes raised by the next click are examined.
        Shown.Clear()
        p.Button1.PerformClick()
        ' A successful change shows a confirmation and hides the window.
        Check(Shown.Any(Function(s) s.Contains("bien été modifié")) And Not p.Visible, "changed: " & String.Join("|", Shown))
        ' The password is stored encoded in AppSettings.Acces. Both the decoded value and the
        ' connection string must carry the new one.
        Check(enigma.Decoding(AppSettings.Acces) = "nouveau88" And STRING_CONNEXION.EndsWith("Password=nouveau88"), "Acces and connection string follow")
        Done(p)
        Shown.Clear()
        ' Opening with the old password must now fail, and the consultations window must stay
        ' hidden.
        OpenWith(vcb, "secret77")
        Check(Shown.Any(Function(s) s.Contains("Mot de passe incorrect")) And Not AppForms.Consultations.Visible, "old password refused")
        OpenWith(vcb, "nouveau88")
        Check(AppForms.Consultations.Visible, "reopened with the new password")
        ' The window is already hidden here, so this call only closes the file again.
        Done(p)
    End Sub

    <Fact> Public Sub PasswordChangeRefusals()
        Dim p = Options("pref_refus")
        ' Each refused attempt must leave the window open, set an ErrorProvider message on the
        ' offending box and leave the stored password as "secret77".
        Dim Refused = Function(actual As String, new1 As String, new2 As String, box As TextBox, message As String)
                          p.txtBoxActualPass.Text = actual : p.txtBoxNewMdP.Text = new1 : p.txtBoxNewMdP2.Text = new2
                          p.Button1.PerformClick()
                          Return p.Visible And p.ErrorProvider1.GetError(box).Contains(message) And enigma.Decoding(AppSettings.Acces) = "secret77"
                      End Function
        Check(Refused("pasLeBon", "nouveau88", "nouveau88", p.txtBoxActualPass, "actuellement utilisé"), "wrong current password")
        Check(Refused("secret77", "nouveau88", "nouveau89", p.txtBoxNewMdP2, "identiques"), "the two differ")
        ' A six-character password is refused, which places the minimum at seven characters.
        Check(Refused("secret77", "court6", "court6", p.txtBoxNewMdP, "au moins 7 caractères"), "6 characters")
        ' The database check still returns 0 after the three refusals.
        Check(BddVerif.CheckBDD(False) = 0, "the file keeps its password")
        Done(p)
    End Sub

    <Fact> Public Sub BillingIdentitySavedAndReadBack()
        Dim p = Options("pref_cabinet")
        ' The billing fields are on TabPage7, which is selected before they are filled.
        p.TabControl1.SelectedTab = p.TabPage7
        p.txtcabinet_nom.Text = "Anne Durand" : p.txtcabinet_titre.Text = "Psychologue" : p.txtcabinet_adresse.Text = "1 rue des Lilas"
        p.txtcabinet_tel.Text = "0102030405" : p.txtcabinet_email.Text = "anne@example.org" : p.txtcabinet_adeli.Text = "759312345"
        p.txtcabinet_siren.Text = "123456789" : p.txtcabinet_site.Text = "www.example.org"
        Shown.Clear()
        p.btn_saveinformations.PerformClick()
        Check(Shown.Any(Function(s) s.Contains("informations de facturation ont été enregistrées")), "saved message")
        p.Close()
        ' The window is closed and reopened so the values must come from storage, not from
        ' controls still holding text.
        p = Reopen()
        Check(p.txtcabinet_nom.Text = "Anne Durand" And p.txtcabinet_titre.Text = "Psychologue" And p.txtcabinet_adresse.Text = "1 rue des Lilas" And
              p.txtcabinet_tel.Text = "0102030405" And p.txtcabinet_email.Text = "anne@example.org" And p.txtcabinet_adeli.Text = "759312345" And
              p.txtcabinet_siren.Text = "123456789" And p.txtcabinet_site.Text = "www.example.org", "read back on the next load")
        ' The code's rule: an empty value is not stored, the previous one stays.
        p.TabControl1.SelectedTab = p.TabPage7
        ' Clearing a field and saving must keep the earlier stored value.
        p.txtcabinet_site.Text = ""
        p.btn_saveinformations.PerformClick()
        Check(Setting("site_cabinet") = "www.example.org", "empty value refused")
        Done(p)
    End Sub

    <Fact> Public Sub DisplayOptionsFollowedByPatientList()
        ' One active patient with a postal code gives the list a row whose CodePost cell can be
        ' checked.
        Dim p = Options("pref_affichage", "INSERT INTO PatientNew (Nom, Prenom, Actif, CodePost, DateNaiss, therapie, mydiag) VALUES ('Durand', 'Anne', 1, '75001', '1980-05-01', 1, 1)")
        Dim list = AppForms.Consultations.dgvPatients
        Check(Not list.Columns("Age").Visible And Not list.Columns("CodePost").Visible, "columns hidden before")
        p.TabControl1.SelectedTab = p.TabPage2
        ' The DSM box is left unchecked, so its setting should be saved as "False" rather than
        ' skipped.
        p.chk_age.Checked = True : p.chk_zip.Checked = True : p.chk_liberal.Checked = True : p.chk_readLastRemise.Checked = True
        p.CheckBox_alertFA.Checked = True : p.TextBox_MaxFA.Text = "40"
        Shown.Clear()
        p.Btn_savesettingsGlobaux.PerformClick()
        Check(Shown.Any(Function(s) s.Contains("préférences d'utilisation et d'affichage ont été enregistrées")), "saved: " & String.Join("|", Shown))
        Check(Setting("dgv_age") = "True" And Setting("dgv_zip") = "True" And Setting("liberal") = "True" And Setting("readremise") = "True" And
              Setting("display_alert_fa") = "True" And Setting("max_fileactive") = "40" And Setting("dgv_dsm") = "False", "settings table")
        p.Close()
        ' Showing all patients rebuilds the list, which picks up the new column settings.
        AppForms.Consultations.mnuTous.PerformClick()
        Check(list.Columns("Age").Visible And list.Columns("CodePost").Visible And list.Rows(0).Cells("CodePost").Value = "75001", "patient list follows")
        Done(p)
    End Sub

    <Fact> Public Sub MaxActiveFileFallsBackTo70()
        Dim p = Options("pref_fa")
        p.TabControl1.SelectedTab = p.TabPage2
        ' The text has no digit, so the save falls back to storing 70.
        p.TextBox_MaxFA.Text = "aucun"
        p.Btn_savesettingsGlobaux.PerformClick()
        Check(Setting("max_fileactive") = "70", "no digit: 70")
        Done(p)
    End Sub

    <Fact> Public Sub DocumentModelsInstalledInTheFileFolder()
        Dim p = Options("pref_modeles")
        Dim folder = Path.Combine(Work, "pref_modeles_dossiers", "_documents")
        p.TabControl1.SelectedTab = p.TabPage7
        Shown.Clear()
        p.BtnFacturation.PerformClick()
        ' All billing fields are still empty, so the invoice model is refused and no file is
        ' written.
        Check(Shown.Any(Function(s) s.Contains("Vous devez remplir les informations")) And Not File.Exists(Path.Combine(folder, "facture.doc")), "invoice model needs name, phone, SIREN")
        p.BtnDossier.PerformClick()
        ' StrConv with ProperCase turns "dossier" into "Dossier", so the expected key is
        ' filenameDossier, and likewise for the other three models.
        Check({"dossier", "attestation", "relance", "consentement"}.All(Function(n) File.Exists(Path.Combine(folder, n & ".doc")) And Setting("filename" & StrConv(n, VbStrConv.ProperCase)) = n & ".doc"), "four models copied and named")
        ' Only name, phone and SIREN are filled, which is enough for the invoice model to install.
        p.txtcabinet_nom.Text = "Anne Durand" : p.txtcabinet_tel.Text = "0102030405" : p.txtcabinet_siren.Text = "123456789"
        p.BtnFacturation.PerformClick()
        Check(File.Exists(Path.Combine(folder, "facture.doc")) And Setting("filenameFacture") = "facture.doc", "invoice model")
        p.TabControl1.SelectedTab = p.TabPage6
        p.chk_remise.Checked = True
        ' The button stays enabled while the deposit slip model is not installed.
        Check(p.Btn_remise.Enabled, "deposit slip model not installed yet")
        ' The click copies the model and then tries to open it. On a system with no program for
        ' .doc files the opening throws, and that is ignored.
        Try
            p.Btn_remise.PerformClick()
        Catch ex As ComponentModel.Win32Exception        ' Mono here has nothing to open a .doc with
        End Try
        Check(File.Exists(Path.Combine(folder, "remise.doc")) And Setting("filenameRemise") = "remise.doc" And p.isModeleRemiseInstalled(), "deposit slip model")
        Done(p)
    End Sub

    <Fact> Public Sub ExportOptionsAndDepositReference()
        ' The QIF flag is an application setting, so its value is kept and restored after the
        ' test.
        Dim qif = AppSettings.ExportationQIF
        Dim p = Options("pref_export")
        p.TabControl1.SelectedTab = p.TabPage6
        ' The surrounding spaces are trimmed on save, both in storage and in the box.
        p.txtCat.Text = " Emploi " : p.txtSousCat.Text = "Cabinet" : p.txt_compteBQE.Text = "Compte courant"
        p.chk_qif.Checked = True
        Shown.Clear()
        p.BtnSaveqif.PerformClick()
        Check(Setting("Categorie") = "Emploi" And Setting("SousCategorie") = "Cabinet" And Setting("CompteBanque") = "Compte courant" And p.txtCat.Text = "Emploi", "QIF options stored")
        ' The reference fields stay read-only until modify is clicked, which also enables the save
        ' button.
        p.Btn_ref_modify.PerformClick()
        Check(Not p.txt_ref_prefixe.ReadOnly And p.Btn_ref_save.Enabled, "reference editable")
        p.txt_ref_prefixe.Text = "BQ" : p.txt_ref_num.Text = "7"
        p.Btn_ref_save.PerformClick()
        ' The saved reference is prefix, dash, number: "BQ" and "7" give "BQ-7". Saving makes the
        ' prefix read-only again.
        Check(Shown.Any(Function(s) s.Contains("La nouvelle référence en cours est : BQ-7")) And p.txt_ref_prefixe.ReadOnly And ClassVelriNix.GetReference() = "BQ-7", "reference saved: " & String.Join("|", Shown))
        p.Close()
        ' The QIF choice reaches AppSettings only when the window closes, not when the button is
        ' clicked.
        Check(AppSettings.ExportationQIF, "QIF export saved on closing")
        AppSettings.ExportationQIF = qif
        AppSettings.Save()
        Done(p)
    End Sub

    <Fact> Public Sub CalendarSourceExclusiveAndSavedOnClosing()
        ' The five synchronisation flags are copied first so that Finally can restore them even if
        ' a check fails.
        Dim before = {AppSettings.SyncOutlook, AppSettings.SyncGCal, AppSettings.SyncDokiliko, AppSettings.SyncMatch, AppSettings.synchroOutlook}
        Dim p = Options("pref_agenda")
        Try
            p.TabControl1.SelectedTab = p.TabPage5
            p.chkBoxOutlook.Checked = True
            ' Calendar sources are exclusive: checking Google unchecks Outlook and enables the
            ' Google account controls.
            p.ChkBoxGCal.Checked = True
            Check(Not p.chkBoxOutlook.Checked And p.Btn_selectgCal.Enabled And p.TextBox_gaccount.Enabled, "Google replaces Outlook")
            p.TextBox_gaccount.Text = "anne@example.org"
            Answers.Enqueue(DialogResult.No)                          ' no help: list the calendars
            p.Btn_selectgCal.PerformClick()
            Check(Setting("GoogleUsername") = "anne@example.org", "Google account stored")
            ' Real calendars are never fetched here, so an entry is added by hand and selected
            ' before saving.
            p.ComboBoxGooglelistCal.Items.Add("Cabinet") : p.ComboBoxGooglelistCal.SelectedItem = "Cabinet"    ' as if listed
            p.BtnSaveGoogleAcount.PerformClick()
            Check(Setting("GoogleCalname") = "Cabinet", "Google calendar name stored")
            p.chkBoxDokilico.Checked = True
            Check(Not p.ChkBoxGCal.Checked And Not p.Btn_selectgCal.Enabled And p.TextBoxLogin.Enabled, "Dokiliko replaces Google")
            ' Unchecking and rechecking the box must enable the save button again.
            p.chkBoxDokilico.Checked = False
            p.chkBoxDokilico.Checked = True
            Check(p.ButtonSaveDokiliko.Enabled, "save button back with the box")
            p.TextBoxDoctorID.Text = "D12" : p.TextBoxPracticeID.Text = "P34" : p.TextBoxLogin.Text = "anne" : p.TextBoxPassword.Text = "mdpDoki"
            Shown.Clear()
            ' Saving stores the four values and then attempts a synchronisation, whose message
            ' begins with "Synchronisation Dokiliko".
            p.ButtonSaveDokiliko.PerformClick()
            Check(Setting("dokiliko_doctorID") = "D12" And Setting("dokiliko_PracticeID") = "P34" And Setting("dokiliko_login") = "anne" And Setting("dokiliko_password") = "mdpDoki" And
                  Shown.Any(Function(s) s.StartsWith("Synchronisation Dokiliko")), "Dokiliko account stored, then tried")
            p.chkBoxMatch.Checked = True : p.chkSynchro.Checked = True
            p.Close()
            ' Reload discards in-memory values, so the check below sees only what closing the
            ' window saved.
            AppSettings.Reload()
            Check(AppSettings.SyncDokiliko And Not AppSettings.SyncGCal And Not AppSettings.SyncOutlook And AppSettings.SyncMatch And AppSettings.synchroOutlook, "saved on closing")
            p = Reopen()
            Check(p.chkBoxDokilico.Checked And p.TextBoxLogin.Text = "anne" And p.TextBox_gaccount.Text = "anne@example.org" And p.ComboBoxGooglelistCal.Text = "Cabinet", "read back")
        Finally
            ' Restores the flags saved at the start, then writes them so later tests and runs
            ' start from the same state.
            AppSettings.SyncOutlook = before(0) : AppSettings.SyncGCal = before(1) : AppSettings.SyncDokiliko = before(2) : AppSettings.SyncMatch = before(3) : AppSettings.synchroOutlook = before(4)
            AppSettings.Save()
            Done(p)
        End Try
    End Sub

    <Fact> Public Sub DatabaseCheckThenRepairAndCompact()
        ' A 200,000-character text makes the file large, and mydiag 9 gives a diagnosis for the
        ' repair to correct.
        Dim p = Options("pref_bdd", "INSERT INTO PatientNew (Nom, Prenom, Actif, therapie, mydiag, Anamnese) VALUES ('Martin', 'Paul', 1, 1, 9, '" & New String("x"c, 200000) & "')")
        Dim mdb = Path.Combine(Work, "pref_bdd.mdb")
        ' Emptying the text leaves unused space in the file, so a compaction must shrink it below
        ' the size measured next.
        connex_Action("UPDATE PatientNew SET Anamnese=''")
        Dim size = New FileInfo(mdb).Length
        p.TabControl1.SelectedTab = p.TabPage1
        p.Btn_CheckBDD.PerformClick()
        Check(p.txtBoxLog.Text.Contains("La structure de la base est intacte."), "check logged: " & p.txtBoxLog.Text)
        Shown.Clear()
        ' No answer is queued, so the warning box gets OK and maintenance runs.
        p.Button5.PerformClick()                                      ' OK to the warning
        Check(Shown.Any(Function(s) s.Contains(langue.label(568))), "maintenance done: " & String.Join("|", Shown))
        ' The repair writes a log line naming the patient and sets mydiag back to 1.
        Check(p.txtBoxLog.Text.Contains("Erreur mydiag sur le patient : Martin réparée.") And read("SELECT mydiag FROM PatientNew") = "1", "orphan diagnosis repaired")
        ' The file must shrink, no pref_bdd_zip.mdb may be left behind, and the database check
        ' must still return 0.
        Check(New FileInfo(mdb).Length < size And Not File.Exists(Path.Combine(Work, "pref_bdd_zip.mdb")) And BddVerif.CheckBDD(False) = 0, "compacted in place")
        Check(Not p.ProgressBar_BddVerif.Visible And p.Label_BddVerif.Text.Contains("terminée"), "progress shown then ended")
        Done(p)
    End Sub

    <Fact> Public Sub KeywordStatisticsReplaceAndDelete()
        ' Three patients carry keywords: "anxiété" appears twice, "sommeil" and "deuil" once each.
        Dim p = Options("pref_motscles", "INSERT INTO PatientNew (Nom, Prenom, Actif, therapie, mydiag, V3_notes) VALUES ('A', 'a', 1, 1, 1, 'anxiété, sommeil'), ('B', 'b', 1, 1, 1, 'anxiété'), ('C', 'c', 1, 1, 1, 'deuil')")
        p.TabControl1.SelectedTab = p.TabPage_KeyWords
        p.Button_Fill_DGV.PerformClick()
        Dim first = p.DataGridViewStat.Rows(0)
        ' The most frequent keyword comes first with a count of 2. Three distinct keywords give
        ' three rows, not counting the grid's new-row line.
        Check(first.Cells(0).Value = "anxiété" And first.Cells(1).Value = 2 And p.DataGridViewStat.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow) = 3, "statistics")
        Check(p.ToolStripStatusLabel_keywords.Text.StartsWith("Mot clés : 3 sur 3 patients."), p.ToolStripStatusLabel_keywords.Text)
        p.Text_expression.Text = "anxiété" : p.Text_replace.Text = "angoisse"
        Shown.Clear()
        p.Button_Update_Keywords.PerformClick()
        Check(Shown.Any(Function(s) s.Contains("La mise à jour s'est correctement déroulée.")), "replaced: " & String.Join("|", Shown))
        ' An empty replacement deletes the keyword.
        p.Text_expression.Text = "deuil" : p.Text_replace.Text = ""
        p.Button_Update_Keywords.PerformClick()
        ' The rewritten notes drop the space after the comma, and a patient whose only keyword was
        ' deleted ends with an empty note.
        Check(read("SELECT V3_notes FROM PatientNew WHERE Nom='A'") = "angoisse,sommeil" And read("SELECT V3_notes FROM PatientNew WHERE Nom='B'") = "angoisse" And
              read("SELECT V3_notes FROM PatientNew WHERE Nom='C'") = "", "notes rewritten")
        Done(p)
    End Sub

    <Fact> Public Sub AbsentKeywordReported()
        Dim p = Options("pref_absent", "INSERT INTO PatientNew (Nom, Prenom, Actif, therapie, mydiag, V3_notes) VALUES ('A', 'a', 1, 1, 1, 'deuil')")
        p.TabControl1.SelectedTab = p.TabPage_KeyWords
        p.Text_expression.Text = "inconnu" : p.Text_replace.Text = "autre"
        Shown.Clear()
        p.Button_Update_Keywords.PerformClick()
        ' Only one message box may appear, so no success message follows the absent-keyword
        ' report.
        Check(Shown.Count = 1 AndAlso Shown(0).Contains("Le mots clés inconnu n'existe pas dans la base."), "only the absent message: " & String.Join("|", Shown))
        Check(read("SELECT V3_notes FROM PatientNew") = "deuil", "unchanged")
        Done(p)
    End Sub

    <Fact> Public Sub BackupAlertAndFontOptionsSavedOnClosing()
        ' These settings are copied first so that Finally can put them back whatever the checks
        ' find.
        Dim kept = {AppSettings.MakeManualBackup, AppSettings.passwordremember, AppSettings.alert}
        Dim days = AppSettings.DaysInterBackup, font = AppSettings.CurrentFont, prefix = AppSettings.appelmasque
        Dim p = Options("pref_securite")
        Try
            p.TabControl1.SelectedTab = p.TabPage4
            ' Each box is set to the opposite of its current value, so a saved change cannot be
            ' mistaken for the old value.
            p.CheckBox3.Checked = Not kept(0) : p.MaskedTextBox1.Text = "12" : p.chkLogin.Checked = Not kept(1) : p.CheckBox1.Checked = Not kept(2)
            ' The menu item moves the last backup date back 15 days and shows it in Label15.
            p.RéinitialiserLaDateDeLaDernièreSauvegardeToolStripMenuItem.PerformClick()
            Check(AppSettings.LastDateBackup.Date = Today.AddDays(-15) And p.Label15.Text.EndsWith(AppSettings.LastDateBackup.ToString()), "last backup date set back 15 days")
            p.TabControl1.SelectedTab = p.TabPage2
            p.txtBoxPref1.Text = "+33"
            p.TabControl1.SelectedTab = p.TabPagefont
            ' The handler answers only the font dialog, recognised by a list holding "12". For any
            ' other dialog it returns False and stays queued.
            Dialogs.Add(Function(f)
                            Dim sizes = f.Controls.OfType(Of ListBox)().FirstOrDefault(Function(l) l.Items.Contains("12"))
                            If sizes Is Nothing Then Return False
                            sizes.SelectedItem = "12"
                            f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                            Return True
                        End Function)
            p.Button2.PerformClick()
            Check(p.TextBox1.Font.Size = 12, "font chosen")
            p.Close()
            ' Reload forces the check to read the values that closing the window saved.
            AppSettings.Reload()
            Check(AppSettings.MakeManualBackup = Not kept(0) And AppSettings.DaysInterBackup = "12" And AppSettings.passwordremember = Not kept(1) And
                  AppSettings.alert = Not kept(2) And AppSettings.appelmasque = "+33" And AppSettings.CurrentFont.Size = 12, "saved on closing")
        Finally
            AppSettings.MakeManualBackup = kept(0) : AppSettings.passwordremember = kept(1) : AppSettings.alert = kept(2)
            AppSettings.DaysInterBackup = days : AppSettings.CurrentFont = font : AppSettings.appelmasque = prefix
            AppSettings.Save()
            Done(p)
        End Try
    End Sub

    <Fact> Public Sub FolderButtonsHandTheFoldersOver()
        Dim backups = Path.Combine(Work, "sauvegardes")
        Directory.CreateDirectory(backups)
        Dim last = AppSettings.LastFolderBackup
        ' A backup path inside the work folder gives the folder button an existing folder to open.
        AppSettings.LastFolderBackup = Path.Combine(backups, "cabinet-sauvegarde.zip")
        Dim p = Options("pref_dossiers")
        Try
            ' Returns True only when the click fails with a Win32Exception thrown from
            ' Process.Start, which means the folder reached the process start. A click that raises
            ' nothing returns False.
            Dim Opens = Function(click As Action)
                            Try
                                click()
                                Return False
                            Catch ex As Exception                        ' Mono here has no folder opener
                                ' Method.Invoke wraps the click's exception, so the inner
                                ' exception is the one examined.
                                If TypeOf ex Is Reflection.TargetInvocationException Then ex = ex.InnerException
                                Return TypeOf ex Is ComponentModel.Win32Exception AndAlso ex.StackTrace.Contains("Process.Start")
                            End Try
                        End Function
            p.TabControl1.SelectedTab = p.TabPage4
            Check(Opens(Sub() p.OuvrirLeDossierDeSauvegardeToolStripMenuItem.PerformClick()), "backup folder handed over")
            p.TabControl1.SelectedTab = p.TabPage2
            p.chk_docpatient.Checked = True
            ' The save then asks whether to open the folder. No keeps the folder closed.
            Answers.Enqueue(DialogResult.No)                          ' do not open the folder now
            p.Btn_savesettingsGlobaux.PerformClick()
            Dim docs = Path.Combine(Work, "pref_dossiers_dossiers", "_documents pour les patients")
            ' Checking the box installs each file named in settings.filePatients into the file's
            ' patient documents folder.
            Check(settings.filePatients.All(Function(f) File.Exists(Path.Combine(docs, f))), "patient documents installed")
            ' OnClick is protected, so it is called through reflection to click the label.
            Check(Opens(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p.Label25, {EventArgs.Empty})), "patient documents folder handed over")
        Finally
            AppSettings.LastFolderBackup = last
            Done(p)
        End Try
    End Sub
End Module
