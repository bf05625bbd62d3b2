' Documents through Word (its plain-text stand-in): Word detection, invoice, cheque deposit slip, document models.
Public Module Documents

    ' A practice file with the billing identity, the facture and remise models installed and one patient with three
    ' sessions in 2024 (two cheques, one unpaid); returns its "_dossiers" folder.
    Private Function OpenPractice(name As String) As String
        ' The file is created with no SQL script; everything else is written below through the
        ' program's own calls.
        OpenWith(MakeVcb(name, "secret77"), "secret77")
        ' Each pair is a settings key and its value. Together they give the billing identity that
        ' the invoice must print.
        For Each kv In {({"nom_cabinet", "Cabinet Lune"}), ({"titre_cabinet", "Psychologue"}), ({"adresse_cabinet", "3 rue Haute, Lyon"}),
                        ({"tel_cabinet", "0102030405"}), ({"email_cabinet", "lune@example.org"}), ({"adeli", "699312345"}), ({"siren", "123456789"})}
            settings.SetValue_settings(kv(0), kv(1))
        Next
        ' The facture and remise models are copied in so that invoice and deposit-slip generation
        ' find a template.
        settings.CopyExistingModels("facture")
        settings.CopyExistingModels("remise")
        ' Executer fills the ? placeholders in order from the arguments that follow.
        Consultations.Executer("INSERT INTO PatientNew (PatientID, Nom, Prenom, Sexe, Adresse1, Adresse2, CodePost, Ville, Actif, CodeOrigine, therapie, mydiag, MainDiag, SubDiag, personnalite) VALUES (1, ?, ?, 'F', ?, ?, ?, ?, 1, 'NS', 1, 1, 'NS', 'NS', 'NS')",
                               "Dupont", "Marie", "5 rue Basse", "Bât. B", "69001", "Lyon")
        ' Each array is (date, payment type, amount paid, cheque number), and every session's fee
        ' is 50. The fees total 150 and the two cheques pay 50 + 45 = 95, leaving the 55 that the
        ' invoice checks. The same 95 is the deposit-slip total.
        For Each s In {New Object() {New Date(2024, 2, 10), "CH", 50, 1001}, New Object() {New Date(2024, 3, 9), "CH", 45, 1002}, New Object() {New Date(2024, 4, 6), "NP", 0, 0}}
            Consultations.Executer("INSERT INTO ConsultationNew (PatientID, DateConsult, TypePaie, TarifConsult, honoraires, NumCheque, CodeBanque, ProchSceance, typeconsultation) VALUES (1, ?, ?, ?, 50, ?, '', 'séance', 1)", s)
        Next
        Return Path.Combine(Work, name & "_dossiers")
    End Function

    ' The invoice door of the working window for patient 1; the dialog is filled by fill (default: all sessions).
    Private Proposed As String
    ''' <summary>
    ''' The handler is registered before the click that opens the modal dialog. It presses OK or
    ''' Cancel itself, so no posting is needed.
    ''' </summary>
    Private Sub Invoice(Optional fill As Action(Of DialogFacture) = Nothing, Optional cancel As Boolean = False)
        Dialogs.Add(Function(f)
                        Dim d = TryCast(f, DialogFacture)
                        If d Is Nothing Then Return False
                        Proposed = d.MaskedTextBox1.Text
                        If fill IsNot Nothing Then fill(d)
                        If cancel Then d.Cancel_Button.PerformClick() Else d.OK_Button.PerformClick()
                        Return True
                    End Function)
        ' The invoice always targets patient 1, the only patient in these files.
        AppForms.Consultations.ChangePatientCourant(1)
        AppForms.Consultations.mnuFacture.PerformClick()
    End Sub

    ' Fichier > Fermer, declining the backup reminder.
    <Fact> Public Sub WordDetectedAtStartShowsSpellCheck()
        ' MainWindow is called first so start-up Word detection has run before isWordInstalled is
        ' read.
        Spine.MainWindow()
        Check(ClassVelriNix.isWordInstalled, "Word found through the stand-in")
        Global.VelriNix.Forms.NewForm("Note", New RichTextBox, 0, "")
        ' Last takes the most recently opened editor, in case earlier ones are still open.
        Dim ed = Application.OpenForms.OfType(Of tit_editeur)().Last()
        Check(ed.ToolStripButton1.Visible, "the editor's spell-check button shows")
        ed.Close()
    End Sub

    <Fact> Public Sub InvoiceFromWorkingWindow()
        Dim dossiers = OpenPractice("facturer")
        Invoice()
        Check(Proposed = "1", "number 1 proposed: " & Proposed)
        ' The invoice lands in "@Facturation" as "Facture#<number>_<Nom Prénom>".
        Dim doc = File.ReadAllText(Path.Combine(dossiers, "@Facturation", "Facture#1_Dupont Marie"))
        Check(doc.Contains("FACTURE N° 1") And doc.Contains("Cabinet Lune") And doc.Contains("SIREN : 123456789") And doc.Contains("5 rue Basse"), "identity and patient: " & doc)
        Check(doc.Contains("Total (3 séances)") And doc.Contains("non réglé") And doc.Contains("55 " & ClassVelriNix.devise), "sessions table: " & doc)
        Check(settings.GetValue_settings("NoFacture") = "1", "NoFacture stored")
        ' All three sessions in the period are tagged with NumCompte "1", the invoice's number.
        Check(Consultations.Lire("SELECT count(*) FROM ConsultationNew WHERE PatientID=? AND NumCompte=?", 1, "1") = "3", "number on the 3 invoiced sessions")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub DepositSlipFromStatisticsExport()
        Dim dossiers = OpenPractice("remise")
        ' The three export settings are shared, so they are saved here and restored after the
        ' export.
        Dim s = AppSettings, before = {s.ExportationRemise, s.ExportationQIF, s.LastQif}
        ' The epoch LastQif puts every 2024 cheque after the last export, and only the
        ' deposit-slip export is switched on.
        s.ExportationRemise = True : s.ExportationQIF = False : s.LastQif = New Date(1970, 1, 1)
        AppForms.Consultations.btnRapport.PerformClick()
        Dim f = AppForms.ensemble
        Pump(Function() f.Visible)
        ' Choix_date2 is the start of the range and Choix_date1 its end.
        f.Choix_date2.Value = New Date(2024, 1, 1) : f.Choix_date1.Value = New Date(2024, 12, 31)
        ' Answers are consumed in dialog order: OK for the first dialog, then Yes for the
        ' confirmation.
        Answers.Enqueue(DialogResult.OK) : Answers.Enqueue(DialogResult.Yes)
        f.TSB_ExportQIF.PerformClick()
        ' Settings are restored before the checks, so a failing check cannot leave them changed.
        s.ExportationRemise = before(0) : s.ExportationQIF = before(1) : s.LastQif = before(2)
        Dim slip = Path.Combine(dossiers, "@Remises", settings.GetValue_settings("reference_prefixe") & "-0")
        ' If no slip exists, the shown messages are used as the text, so the failure report says
        ' why.
        Dim doc = If(File.Exists(slip), File.ReadAllText(slip), String.Join("|", Shown))
        Check(doc.Contains("Nombre de chèques : 2") And doc.Contains("du " & Format(New Date(2024, 1, 1), "Short Date") & " au " & Format(New Date(2024, 12, 31), "Short Date")) And doc.Contains("1001") And doc.Contains("1002"), "slip: " & doc)
        ' The unpaid session has no cheque, so only 50 + 45 = 95 is deposited.
        Check(doc.Contains("Montant total : 95 " & ClassVelriNix.devise), "total of the cheques: " & doc)
        ' The reference counter moves from 0 to 1 after the slip named "<prefix>-0" is written.
        Check(settings.GetValue_settings("reference_numero") = "1", "export done, next reference: " & String.Join("|", Shown))
        f.Close()
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub WizardInstallsInvoiceModel()
        Spine.MainWindow().NouveauToolStripMenuItem.PerformClick()
        Dim w = AppForms.Started
        Pump(Function() w.Visible)
        w.Btn_Accepte.PerformClick()
        ' ChooseFile supplies the path that the wizard's save dialog will return.
        ChooseFile(Path.Combine(Work, "modeles.vcb"))
        w.Btn_SaveFile.PerformClick()
        w.mdp1.Text = "motdepasse1" : w.mdp2.Text = "motdepasse1"
        w.Btn_next2.PerformClick()
        w.chk_liberal.Checked = True
        w.Btn_next3.PerformClick()
        w.txtcabinet_nom.Text = "Cabinet Lune" : w.txtcabinet_tel.Text = "0102030405" : w.txtcabinet_siren.Text = "123456789"
        w.Btn_next4.PerformClick()
        Dim model = Path.Combine(Work, "modeles_dossiers", "_documents", "facture.doc")
        Check(File.Exists(model) AndAlso File.ReadAllText(model).Contains("[[tableau]]"), "facture model copied")
        Check(settings.GetValue_settings("filenameFacture") = "facture.doc" And settings.GetDocumentFileNameModel("facture") = model, "model found: " & settings.GetDocumentFileNameModel("facture"))
        w.Button1.PerformClick()
    End Sub

    <Fact> Public Sub InvoiceForEmptyPeriodGivesMessage()
        Dim dossiers = OpenPractice("facture_vide")
        Shown.Clear()
        Invoice(Sub(d)
                    ' The 2023 range holds none of the seeded sessions, which are all in 2024.
                    d.RadioDate.Checked = True
                    d.DateTimePicker1.Value = New Date(2023, 1, 1) : d.DateTimePicker2.Value = New Date(2023, 12, 31)
                End Sub)
        Check(Shown.Count = 1 AndAlso Shown(0) = "Facturation: Il n'y a pas de factures à éditer pour ce patient sur la période sélectionnée.", "the code's message: " & String.Join("|", Shown))
        ' An empty period creates no @Facturation folder and leaves NoFacture empty.
        Check(Not Directory.Exists(Path.Combine(dossiers, "@Facturation")) And settings.GetValue_settings("NoFacture") = "", "no invoice, no number stored")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub LastSessionsInvoiceStoresNumberAndProposesNext()
        Dim dossiers = OpenPractice("facture_n")
        Invoice(Sub(d)
                    ' The last-sessions mode with "2" invoices only the two latest sessions, at 2
                    ' × 50 = 100, under number 41.
                    d.RadioNFacture.Checked = True : d.LastSeance.Text = "2" : d.MaskedTextBox1.Text = "41"
                End Sub)
        Dim doc = File.ReadAllText(Path.Combine(dossiers, "@Facturation", "Facture#41_Dupont Marie"))
        Check(doc.Contains("Total (2 séances)") And doc.Contains("100 " & ClassVelriNix.devise), "the last two sessions only: " & doc)
        ' The dialog is reopened only to read its proposal, then cancelled, so nothing more is
        ' written.
        Invoice(cancel:=True)
        Check(settings.GetValue_settings("NoFacture") = "41" And Proposed = "42", "41 stored, 42 proposed: " & Proposed)
        ClosePracticeFile()
    End Sub
End Module
