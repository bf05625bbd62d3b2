' The working window — patient list, search, patient detail, favourites, doors.
Imports System.Drawing

Public Module ConsultationsTests

    ' A practice file with three patients (BERNARD's file closed) and three sessions of DUPONT (the last
    ' one missed), opened by Fichier > Ouvrir: the working window.
    Public Function OpenPractice(name As String) As Consultations
        ' The SQL script shows the age, masked-phone, last-session and practices columns and hides
        ' the postcode column, and it sets therapy 2's fee to 60. The tests rely on the three
        ' patients getting PatientID 1, 2 and 3 in insertion order. All three sessions belong to
        ' patient 1; the third is unpaid ('NP', 0) and carries a bank flag and a reason.
        Dim vcb = MakeVcb(name, "secret77", String.Join(";", {
            "INSERT INTO settings VALUES ('dgv_age','True',''),('dgv_zip','False',''),('dgv_masktel','True',''),('dgv_lastconsult','True',''),('dgv_pratiques','True','')",
            "UPDATE therapie SET honoraires=60 WHERE idx=2",
            "INSERT INTO PatientNew (Nom, Prenom, Sexe, DateNaiss, TelPort, CodePost, CodeOrigine, MotifConsult, DatePremConsult, Actif, therapie, mydiag, MainDiag, SubDiag, personnalite, V3_notes) VALUES " &
            "('DUPONT','Jean','H',#1980/5/3#,'0612345678','75001','MT','anxiété',#2023/1/10#,true,2,1,'21','NS','NS','anxiete, sommeil')," &
            "('MARTIN','Anne','F',#1990/2/1#,'0699887766','69000','PS','humeur',#2023/3/1#,true,1,1,'NS','NS','NS','humeur')," &
            "('BERNARD','Luc','H',#1975/7/7#,'0611111111','13000','PA','stress',#2022/5/5#,false,1,1,'NS','NS','NS','')",
            "INSERT INTO ConsultationNew (PatientID, DateConsult, Observations, TypePaie, TarifConsult, honoraires, CodeBanque, RemTarif, ProchSceance, typeconsultation, NumCheque) VALUES " &
            "(1,#2024/1/5#,'première séance','CH',60,60,'False','','',2,1234567),(1,#2024/1/12#,'deuxième séance','ES',40,60,'False','','reste 20',2,0)," &
            "(1,#2024/1/19#,'','NP',0,60,'True','malade','',2,0)"}))
        ' OpenWith unlocks the file with its password. The shared AppForms.Consultations instance
        ' is returned, so each test drives that window's controls directly.
        OpenWith(vcb, "secret77")
        Check(AppForms.Consultations.Visible, "working window open")
        Return AppForms.Consultations
    End Function

    ' Fichier > Vérouiller, with no backup reminder due.
    Public Function Db(sql As String) As String
        ' The query runs through the program's own SQL layer and the result comes back as text, so
        ' checks compare counts with strings such as "1" or "0".
        Return Global.VelriNix.SQL.read(sql).ToString
    End Function

    ' Answers the program's next modal dialog of type T: once it is shown, look(f) runs on it, then it is closed.
    Public Sub OnDialog(Of T As Form)(look As Action(Of T))
        ' The handler goes into Dialogs and answers False for any other form type, so other
        ' handlers still see that form. It must be registered before the click that opens the
        ' dialog. BeginInvoke delays look and Close until the modal loop is running, which lets
        ' the dialog finish showing first.
        Dialogs.Add(Function(f)
                        If Not TypeOf f Is T Then Return False
                        f.BeginInvoke(Sub()
                                          look(CType(f, T))
                                          f.Close()
                                      End Sub)
                        Return True
                    End Function)
    End Sub

    <Fact> Public Sub PatientListColumnsFiltersKeywordAndCount()
        Dim c = OpenPractice("liste")
        Dim g = c.dgvPatients
        ' The grid holds two rows because patient 3 is saved with Actif=false. The PatientID
        ' column is present but hidden, and visibility follows the dgv_age and dgv_zip settings
        ' rows.
        Check(g.Rows.Count = 2 And g.Columns("Age").Visible And Not g.Columns("CodePost").Visible And Not g.Columns("PatientID").Visible, "active patients, dgv_age shown, dgv_zip hidden")
        ' With dgv_masktel on, "0612345678" is displayed grouped as "06 12 345 678".
        Check(g.Rows(0).Cells("Nom").Value = "DUPONT" And g.Rows(0).Cells("TelPort").Value = "06 12 345 678", "phone masked: " & g.Rows(0).Cells("TelPort").Value)
        ' The last-session column shows the 19 January session even though it was unpaid, so it
        ' uses the latest date whatever the payment.
        Check(g.Rows(0).Cells("Derniere").Value = New Date(2024, 1, 19).ToShortDateString, "last session shown")
        ' The selection label joins three counts between labels 140, 141 and 142; with this file
        ' they come out as 2, 3 and 3.
        Check(c.lblSelection.Text = langue.label(140) & "2" & langue.label(141) & "3" & langue.label(142) & "3", "selection count: " & c.lblSelection.Text)
        c.mnuTous.PerformClick()
        Check(g.Rows.Count = 3, "all patients")
        ' The closed-files filter leaves only the one inactive patient.
        c.mnuTermines.PerformClick()
        Check(g.Rows.Count = 1 AndAlso g.Rows(0).Cells("Nom").Value = "BERNARD", "closed files")
        ' Switching back to active patients first means the keyword search below runs inside that
        ' filter.
        c.mnuActifs.PerformClick()
        ' "sommeil" appears only in patient 1's V3_notes, so a single row is expected.
        c.txtKeyword.Text = "sommeil"
        c.btnChercher.PerformClick()
        Check(g.Rows.Count = 1 AndAlso g.Rows(0).Cells("Nom").Value = "DUPONT", "keyword")
        ' The keyword box is emptied before the file closes, so the shared window starts the next
        ' test without a filter text.
        c.txtKeyword.Text = ""
        ClosePracticeFile()
    End Sub

    ''' <summary>
    ''' SyncOutlook is a shared setting, so it is saved here and restored after the loop.
    ''' </summary>
    <Fact> Public Sub ActivePatientsHelpPastMaxFileActive()
        ' Over max_fileactive on opening: the 30-day help, the remote calendar's help, and from 200 patients the manual one.
        Dim outlook = AppSettings.SyncOutlook
        ' Each tuple is (number of active patients, SyncOutlook value, text the help must
        ' contain). With max_fileactive at 1, even two active patients go over the limit.
        For Each t In {(2, False, "Dans votre cas"), (2, True, "agenda en ligne"), (200, False, "plusieurs centaines")}
            AppSettings.SyncOutlook = t.Item2
            ' A distinct file name per case keeps the cases apart. For a count of 2 the generated
            ' values are "('P1',true),('P2',true)".
            OpenWith(MakeVcb($"fileactive{t.Item1}{t.Item2}", "secret77", "INSERT INTO settings VALUES ('max_fileactive','1','');INSERT INTO PatientNew (Nom, Actif) VALUES " &
                             String.Join(",", Enumerable.Range(1, t.Item1).Select(Function(i) $"('P{i}',true)"))), "secret77")
            Dim help = Application.OpenForms.OfType(Of explications)().FirstOrDefault()
            ' AndAlso binds looser than And here, so the null test guards both the Visible check
            ' and the Contains check.
            Check(help IsNot Nothing AndAlso help.Visible And help.RT_explication.Text.Contains(t.Item3), t.Item3)
            help.Close()
            ClosePracticeFile()
        Next
        AppSettings.SyncOutlook = outlook
    End Sub

    <Fact> Public Sub AdvancedSearchFiltersTheListAndKeepsItsRules()
        Dim c = OpenPractice("recherche")
        c.btnRecherche.PerformClick()
        Dim s = AppForms.Search
        Check(Pump(Function() s.Visible), "Search opened")
        s.filtrechk_actif.Checked = True
        ' The preview count updates as soon as the active filter is ticked, without pressing
        ' Search: 2 active patients.
        Check(s.label_preview.Text = "Résultats : 2", "live count: " & s.label_preview.Text)
        s.txt_nom.Text = "MARTIN"
        ' Search filters the working window's grid itself, not a separate result list.
        s.Btn_Search.PerformClick()
        Check(c.dgvPatients.Rows.Count = 1 AndAlso c.dgvPatients.Rows(0).Cells("Nom").Value = "MARTIN", "only the patient found")
        ' A click on the preview label opens the SQL console only when ClassVelriNix.AdvancedUser
        ' is set.
        s.label_preview.PerformClick()
        Check(Not s.debug_container.Visible, "SQL console closed to a normal user")
        ClassVelriNix.AdvancedUser = True
        s.label_preview.PerformClick()
        ' The flag is reset straight after the click so later tests run as a normal user. The
        ' console stays open from that click.
        ClassVelriNix.AdvancedUser = False
        Check(s.debug_container.Visible, "SQL console for the advanced user")
        s.Close()
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub PatientCardNewSavedEditedNavigatedDeleted()
        Dim c = OpenPractice("fiche")
        c.btnNouveauPatient.PerformClick()
        ' The new card opens on the detail tab in "insert" mode with empty fields.
        Check(c.TabControl1.SelectedTab Is c.TabPageDetail And c.MajPatient.mode = "insert" And c.txtNom.Text = "", "blank card")
        c.txtNom.Text = "PETIT" : c.txtPrenom.Text = "Zoé" : c.dtpDateNaiss.Value = New Date(2001, 3, 4) : c.cboSexe.Text = "F"
        c.TxtTelPort.Text = "0655443322" : c.mtxtCodePost.Text = "33000" : c.cboCodeOrigine.Text = "Internet"
        c.txtMotifConsult.Text = "phobie" : c.cbo_therapie.Text = "TCC"
        ' Any edit adds "*" to the tab title, sets DetailModifié and enables Save.
        Check(c.TabPageDetail.Text.EndsWith("*") And c.DetailModifié And c.btnEnregistrerFiche.Enabled, "card marked modified")
        c.btnEnregistrerFiche.PerformClick()
        ' The combo texts are stored as codes: "Internet" as 'IN', and "TCC" as therapy 2 in this
        ' file.
        Check(Db("select count(*) from PatientNew where Nom='PETIT' and Prenom='Zoé' and CodeOrigine='IN' and therapie=2 and Actif=true") = "1", "inserted")
        ' The card gets ID 4, the first free one after the three seeded patients. Saving clears
        ' the modified marks.
        Check(c.LblSaveID.Text = "4" And Not c.TabPageDetail.Text.EndsWith("*") And Not c.DetailModifié, "saved card shown")
        c.txtVille.Text = "Bordeaux"
        ' After the first save the card is no longer in insert mode, so this second save updates
        ' row 4 instead of inserting again.
        c.btnEnregistrerFiche.PerformClick()
        Check(Db("select Ville from PatientNew where PatientID=4") = "Bordeaux", "updated")
        c.btnPrem.PerformClick()
        ' First-record navigation moves off patient 4, and the position label then reads "1/4".
        Check(c.lblPosition.Text = "1/4" And c.LblSaveID.Text <> "4", "navigation: " & c.lblPosition.Text)
        c.ChangePatientCourant(4)
        ' The Yes answer is queued before the click because the deletion confirmation is modal.
        Answers.Enqueue(DialogResult.Yes)
        c.mnuSupprimer.PerformClick()
        ' Two rows remain in the active list: the two seeded active patients.
        Check(Db("select count(*) from PatientNew where PatientID=4") = "0" And c.dgvPatients.Rows.Count = 2, "deleted")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub DeletingAPatientWithSessionsIsGuarded()
        Dim c = OpenPractice("suppression")
        c.ChangePatientCourant(1)
        ' Opening patient 1's sessions tab arms the first guard: deletion is refused while that
        ' tab is open.
        c.cmsConsultations.PerformClick()
        Shown.Clear()
        c.mnuSupprimer.PerformClick()                      ' message 85: the patient's tab is open
        ' Closing the tab lets the second guard show: the patient still has sessions. The No
        ' answer keeps them.
        c.OngletConsultation(1).btnFermer.PerformClick()
        Answers.Enqueue(DialogResult.No)                    ' message 83: sessions attached, keep them
        c.mnuSupprimer.PerformClick()
        ' Shown records message texts in display order, so index 0 is the open-tab message and
        ' index 1 the sessions message.
        Check(Shown.Count = 2 AndAlso Shown(0).Contains("fermez l'onglet") And Shown(1).Contains("consultations sont encore"), "messages 85 and 83: " & String.Join("|", Shown))
        Check(Db("select count(*) from PatientNew where PatientID=1") = "1" And Db("select count(*) from ConsultationNew") = "3", "nothing deleted")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub EmptyNameSexAndBadPhoneAreRefusedAndColoured()
        Dim c = OpenPractice("refus")
        c.btnNouveauPatient.PerformClick()
        ' The surname and sex are left empty and the phone is the non-numeric "abc", so three
        ' fields fail at once.
        c.txtPrenom.Text = "Léa" : c.TxtTelPort.Text = "abc" : c.mtxtCodePost.Text = "33000"
        c.cboCodeOrigine.Text = "Internet" : c.txtMotifConsult.Text = "phobie"
        Shown.Clear()
        c.btnEnregistrerFiche.PerformClick()
        ' All three refusals must appear within one message, built from labels 360, 365 and 369.
        Check(Shown.Any(Function(s) s.Contains(langue.label(360)) And s.Contains(langue.label(365)) And s.Contains(langue.label(369))), "the three messages: " & String.Join("|", Shown))
        ' Only the failing fields turn LightBlue; a valid field such as the first name stays
        ' White.
        Check(c.txtNom.BackColor = Color.LightBlue And c.TxtTelPort.BackColor = Color.LightBlue And c.cboSexe.BackColor = Color.LightBlue And c.txtPrenom.BackColor = Color.White, "wrong fields coloured")
        Check(Db("select count(*) from PatientNew") = "3" And c.MajPatient.mode = "insert", "nothing written")
        ' Cancel drops the unsaved card, so closing the file raises no modified-card prompt.
        c.btnAnnulerFiche.PerformClick()
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub ClosingAFileZipsItsDocumentsReopeningRestoresThem()
        Dim c = OpenPractice("actif")
        Dim docs = Path.Combine(Work, "actif_dossiers", "MARTIN_Anne")
        Directory.CreateDirectory(docs)
        File.WriteAllText(Path.Combine(docs, "bilan.txt"), "bilan")
        c.ChangePatientCourant(2)
        ' mnuActif toggles the current patient's Actif flag; the first click closes the file.
        c.mnuActif.PerformClick()
        Check(Db("select count(*) from PatientNew where PatientID=2 and Actif=false") = "1" And c.lblStatutPatient.Text = langue.label(488), "file closed")
        ' Closing the file moves the patient's folder into inactifs.zip and deletes the folder.
        Check(Not Directory.Exists(docs) And File.Exists(Path.Combine(Work, "actif_dossiers", "inactifs.zip")), "documents zipped")
        Using z As New Ionic.Zip.ZipFile(Path.Combine(Work, "actif_dossiers", "inactifs.zip"))
            ' A second entry is added whose folder name begins with "MARTIN_Anne". It shows that
            ' reopening extracts only the entries of the exact folder, not every entry sharing the
            ' prefix.
            z.AddEntry("MARTIN_Annette/cr.txt", "une autre patiente")
            z.Save()
        End Using
        c.mnuActif.PerformClick()
        Check(Db("select count(*) from PatientNew where PatientID=2 and Actif=true") = "1", "file reopened")
        ' The original text is extracted again, and the look-alike folder must not appear on disk.
        Check(File.ReadAllText(Path.Combine(docs, "bilan.txt")) = "bilan" And Not Directory.Exists(Path.Combine(Work, "actif_dossiers", "MARTIN_Annette")), "her documents back, and no one else's")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub FavouritesMarkMenuAndColour()
        Dim c = OpenPractice("favoris")
        c.ChangePatientCourant(2)
        c.mnuMarquer.PerformClick()
        ' The favourites menu becomes visible, and item 1 reads "<NOM> <Prénom>,<PatientID>".
        Check(Favoris.contains(2) And c.mnuFavoris.Visible And c.mnuFavoris.DropDownItems(1).Text = "MARTIN Anne,2", "marked, in the menu")
        ' The row is found by its first cell, which holds the PatientID.
        Dim row = c.dgvPatients.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value = 2)
        Check(row.DefaultCellStyle.BackColor = Color.DarkOrange And Not c.ProgressBarConsultation.Visible, "row coloured")
        c.ChangePatientCourant(1)
        ' Even with patient 1 current, the menu entry switches to patient 2 and opens the detail
        ' tab.
        c.mnuFavoris.DropDownItems(1).PerformClick()
        Check(c.LblSaveID.Text = "2" And c.TabControl1.SelectedTab Is c.TabPageDetail, "menu opens the card")
        ' mnuMarquer toggles the mark, so a second click on the same patient removes it.
        c.mnuMarquer.PerformClick()
        Check(Not Favoris.contains(2), "unmarked")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub AutocompleteListsAndDuplicateWarning()
        Dim c = OpenPractice("doublon")
        ' The autocomplete lists and the last-consult dictionary are filled when the file opens.
        ' Dictionnaires.Lastconsult is keyed by the PatientID as a string.
        Check(AutoComplete.SI_nom.Contains("MARTIN") And AutoComplete.SI_KeyWords.Contains("sommeil") And Dictionnaires.Lastconsult.ContainsKey("1"), "lists filled on load")
        Check(c.txtKeyword.AutoCompleteCustomSource Is AutoComplete.SI_KeyWords And Not c.keyword_ProgressBar.Visible, "keyword box completes")
        c.btnNouveauPatient.PerformClick()
        ' The name differs from the seeded one only in case, with the same first name and birth
        ' date, which is enough to raise the duplicate warning.
        c.txtNom.Text = "Dupont" : c.txtPrenom.Text = "Jean" : c.dtpDateNaiss.Value = New Date(1980, 5, 3) : c.cboSexe.Text = "H"
        c.TxtTelPort.Text = "0600000000"
        c.mtxtCodePost.Text = "75002" : c.cboCodeOrigine.Text = "Internet" : c.txtMotifConsult.Text = "deuil"
        Shown.Clear()
        ' Answering No to the warning cancels the creation.
        Answers.Enqueue(DialogResult.No)
        c.btnEnregistrerFiche.PerformClick()
        ' The warning shows the stored upper-case name and the birth date as day/month/year
        ' without leading zeros.
        Check(Shown.Any(Function(s) s.Contains("DUPONT Jean né(e) le 3/5/1980")), "duplicate warning: " & String.Join("|", Shown))
        Check(Db("select count(*) from PatientNew") = "3", "not created")
        c.btnAnnulerFiche.PerformClick()
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub DiagnosisLabelsAndPickerChoiceSaved()
        Dim c = OpenPractice("diagnostic")
        c.ChangePatientCourant(1)
        ' The card shows MainDiag's raw code '21' in one label and its DSM label text in the
        ' other.
        Check(c.lblMainDiag.Text = "21" And DSM.Desease("21") <> "Non spécifié" And c.lblDiagnostic.Text.Contains(DSM.Desease("21")), "DSM label: " & c.lblDiagnostic.Text)
        ' A choice picked in the DSM-5 picker (the file is DSM5) is saved with its DSM-5 label on the card.
        OnDialog(Of DSM5_dev)(Sub(f)
                                 ' Nodes.Find with True searches every level of the tree for the
                                 ' node whose key is "3_01_02".
                                 f.TreeView.SelectedNode = f.TreeView.Nodes.Find("3_01_02", True)(0)
                                 f.btnAjouter.PerformClick()
                                 f.ToolStripButton4.PerformClick()
                             End Sub)
        c.btnDSM.PerformClick()
        ' An empty Dialogs list is taken as the sign that the handler ran, which means the picker
        ' was shown.
        Check(Dialogs.Count = 0, "DSM-5 picker opened (referentielDiagnostic)")
        ' The pick is written to SubDiag, and the card's diagnosis label shows its text straight
        ' away.
        Check(Db("select SubDiag from PatientNew where PatientID=1") = "52" And c.lblDiagnostic.Text.Contains("Anxiété généralisée"), "choice saved: " & c.lblDiagnostic.Text)
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub CombosFilledAndRefilledByTheListEditors()
        Dim c = OpenPractice("listes")
        Check(c.cboCodeOrigine.Items.Contains("Psychiatre") And c.cbo_therapie.Items.Contains("TCC") And c.cbo_mydiag.Items.Contains("Non spécifié"), "combos filled")
        ' The handler inserts a row behind the list editor's back. The assertion then shows that
        ' the working window reloads its combo once the editor closes.
        OnDialog(Of ListeManager)(Sub(f) Global.VelriNix.SQL.connex_Action("INSERT INTO Origines VALUES ('AM','Ami')"))
        c.mnuOrigines.PerformClick()
        Check(c.cboCodeOrigine.Items.Contains("Ami"), "origins refilled")
        ' Same check for approaches: the therapy combo is reloaded after Manage_table_therapie
        ' closes.
        OnDialog(Of Manage_table_therapie)(Sub(f) Global.VelriNix.SQL.connex_Action("INSERT INTO therapie (label_therapie, honoraires) VALUES ('EMDR', 70)"))
        c.mnuApproches.PerformClick()
        Check(c.cbo_therapie.Items.Contains("EMDR"), "approaches refilled")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub DoorsOpenOnTheSelectedPatient()
        Dim c = OpenPractice("portes")
        c.ChangePatientCourant(1)
        ' Modal doors: each dialog is seen, then closed.
        Dim seen As New List(Of String)
        ' Each menu item maps to the exact dialog type it must open modally.
        Dim modal = New Dictionary(Of ToolStripItem, Type) From {
            {c.mnuImprimer, GetType(PrintBox)}, {c.mnuFacture, GetType(DialogFacture)}, {c.mnuDiagnostics, GetType(Manage_table_therapie)},
            {c.mnuSaisieAbsence, GetType(AutocompleteSource)}, {c.mnuFileActive, GetType(Form_CleanFA)}, {c.mnuMigration, GetType(FormMigration)}}
        For Each door In modal
            Dialogs.Add(Function(f)
                            ' An exact type comparison is used rather than TypeOf, so a derived
                            ' form does not count as a match.
                            If f.GetType() IsNot door.Value Then Return False
                            seen.Add(f.GetType().Name)
                            ' Close is posted rather than called so the dialog finishes showing
                            ' before it is closed.
                            f.BeginInvoke(New Action(AddressOf f.Close))
                            Return True
                        End Function)
            door.Key.PerformClick()
            ' Pump runs messages until the handler has been used, with 5 as its limit.
            Pump(Function() Dialogs.Count = 0, 5)
        Next
        Check(seen.Count = modal.Count, "modal doors: " & String.Join(",", seen))
        ' The print door leaves the current patient's ID in PrintBox's shared PatientID field.
        Check(PrintBox.PatientID = 1, "print door hands the patient")
        ' The status bar's file label hands the file's folder over; Mono cannot open it, and the program goes on.
        Directory.CreateDirectory(Path.Combine(Work, "portes_dossiers"))
        Spine.MainWindow().Message456.PerformClick()
        ' Doors to windows that stay open beside the working window.
        c.mnuHonoraires.PerformClick()
        c.mnuAbsences.PerformClick()
        Dim licensed = ClassVelriNix.AccesQuestionnaires
        ' The licensed value is forced for one click and restored right after, so other tests keep
        ' their own access state.
        ClassVelriNix.AccesQuestionnaires = True           ' the licensed branch
        c.mnuQuestionnaire.PerformClick()
        ClassVelriNix.AccesQuestionnaires = licensed
        c.btnRapport.PerformClick()
        ' A condition that never holds makes Pump just run pending messages up to its limit of 1,
        ' so the non-modal windows get shown.
        Pump(Function() False, 1)
        For Each t In {GetType(honoraires), GetType(absences), GetType(FormNavigateur), GetType(ensemble)}
            Check(Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType() Is t), t.Name & " opened")
        Next
        ' The shared fields show that each window received patient 1, or his full name.
        Check(honoraires.PATIENT_ID = 1 And absences.PATIENT_ID = 1 And FormNavigateur.patient = "DUPONT Jean", "patient handed over")
        ' ToList takes a copy first because closing forms changes Application.OpenForms while it
        ' is being enumerated.
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) {GetType(honoraires), GetType(absences), GetType(FormNavigateur), GetType(ensemble)}.Contains(x.GetType())).ToList()
            f.Close()
        Next
        ' The clinical text editor (double-click on a clinical text), which hands the text back to be saved.
        Dim rtb = c.TabControlClinique.TabPages(0).Controls.OfType(Of RichTextBox).First()
        ' OnMouseDoubleClick is protected, so it is called through reflection to raise the
        ' double-click a user would make.
        GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rtb, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
        Dim ed = Application.OpenForms.OfType(Of tit_editeur).FirstOrDefault()
        Check(ed IsNot Nothing AndAlso ed.idAppelant = 1, "text editor opened on the patient")
        ed.titRichTxtCtrl.Text = "Anamnèse revue"
        ed.EnregistrerToolStripButton.PerformClick()
        ' Saving in the editor writes the text back to patient 1's Anamnese column.
        Check(Db("select Anamnese from PatientNew where PatientID=1").Contains("revue"), "text handed back and saved")
        ' Dispose is used instead of Close on the editor, which by now may already be hidden.
        ed.Dispose()
        ClosePracticeFile()
    End Sub
End Module
