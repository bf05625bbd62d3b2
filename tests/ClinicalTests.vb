' DSM pickers and data.vca, diagnosis labels, DSM IV to 5 migration, therapy/diagnosis/origin lists, help popup.
Public Module Clinical
    ''' <summary>
    ''' The three placeholders take the MainDiag, SubDiag and personnalite keys. therapie 2 and
    ''' origin MT are the values the list tests later find in use.
    ''' </summary>
    Const PATIENT As String = "INSERT INTO PatientNew (Nom, Prenom, Sexe, DateNaiss, TelPort, CodePost, CodeOrigine, DatePremConsult, MotifConsult, Actif, MainDiag, SubDiag, personnalite, therapie, mydiag) " &
        "VALUES ('DURAND', 'Alice', 'F', '1980-05-04 00:00:00', '0601020304', '75001', 'MT', '2024-01-10 00:00:00', 'Anxiété', 1, '{0}', '{1}', '{2}', 2, 1);"

    ' A practice file with one patient (diagnosis keys given), its diagnosis edition set, opened in the working window.
    Private Function Practice(name As String, edition As String, main As String, secondary As String, personality As String) As Consultations
        If AppForms.Consultations.Visible Then ClosePracticeFile() ' left open by a failed test
        ' The statement after the insert sets the file's diagnosis edition. The edition decides
        ' which table labels the keys and whether migration runs.
        Dim vcb = MakeVcb(name, "secret77", String.Format(PATIENT, main, secondary, personality) &
                          "UPDATE settings SET valeur='" & edition & "' WHERE nom_variable='referentielDiagnostic'")
        OpenWith(vcb, "secret77")
        Dim c = AppForms.Consultations
        ' IdCourant above zero shows a patient is current, and the pickers work on that patient.
        Check(c.Visible AndAlso c.IdCourant() > 0, "working window on the patient")
        Return c
    End Function

    ' Fichier > Vérouiller, declining the backup reminder that may show on closing.
    Private Function Column(name As String) As String
        ' The file holds one patient, so the test takes the value Lire returns as that patient's,
        ' e.g. "254".
        Return Consultations.Lire("SELECT " & name & " FROM PatientNew")
    End Function

    ' Opens the program's modal dialog T through its door and runs act on it from a timer of its own (so the
    ' message boxes it raises are answered), then closes it if act left it open.
    Private Sub Through(Of T As Form)(door As ToolStripItem, act As Action(Of T))
        ' failure carries an exception out of the timer, and opened records that a form of type T
        ' was offered.
        Dim failure As Exception = Nothing, opened = False
        Dim answer As Func(Of Form, Boolean) =
            Function(f)
                ' Forms of other types are declined so other handlers still see them.
                If Not TypeOf f Is T Then Return False
                opened = True
                ' The timer runs act from the dialog's own message loop after the door's modal
                ' call has started, so message boxes raised by act are answered.
                Dim tm As New Timer With {.Interval = 10}
                AddHandler tm.Tick, Sub()
                                        ' Stopped first so act runs only once.
                                        tm.Stop()
                                        Try
                                            act(CType(f, T))
                                        Catch ex As Exception
                                            ' Caught here because an exception thrown in a Tick
                                            ' handler would surface in the message loop, not in
                                            ' the test.
                                            failure = ex
                                        End Try
                                        ' Closing the form ends its modal call, so the door's
                                        ' click can return.
                                        If f.Visible Then f.Close()
                                    End Sub
                tm.Start()
                Return True
            End Function
        Dialogs.Add(answer)
        door.PerformClick()
        ' Removed at once so a later dialog of the same type is not claimed by this act.
        Dialogs.Remove(answer)
        Check(opened, GetType(T).Name & " opened")
        ' Rethrown with the original as the inner exception so the test reports act's message.
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub Pick(tree As TreeView, id As String)
        ' Find matches node names in all descendants; indexing the result throws if no node
        ' carries that id.
        tree.SelectedNode = tree.Nodes.Find(id, True)(0)
    End Sub

    <Fact> Public Sub DsmIVPickerWritesTheThreeSlotsToThePatient()
        Dim c = Practice("dsm4", "DSM4", "NS", "NS", "NS")
        Through(Of frmDSM4)(c.btnDSM,
            Sub(f)
                Check(f.TreeView.Nodes.Count = 4 AndAlso f.TreeView.Nodes(0).Text = "Axe 1 : Troubles cliniques", "decoded tree")
                Check(f.lblDiag1.Text = "", "no placeholder diagnosis in the empty first slot")
                ' The first add fills slot 1 (key 254), the second slot 2 (key 249), and the node
                ' under axis 2 slot 3 (key 397), as the saved columns confirm.
                Pick(f.TreeView, "1_01_01") : f.btnAjouter.PerformClick()
                Pick(f.TreeView, "1_02_02") : f.btnAjouter.PerformClick()
                Pick(f.TreeView, "2_01_01") : f.btnAjouter.PerformClick()
                Check(f.lblDiag1.Text = "Trouble panique sans agoraphobie" And f.lblCle2.Text = "249" And f.lblCle3.Text = "397", "slots filled by axis")
                ' Another node is selected first so the check shows the double click moves the
                ' selection. OnDoubleClick is protected on Control, hence the reflection call.
                Pick(f.TreeView, "1_02")
                GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.lblDiag1, {EventArgs.Empty})
                Check(f.TreeView.SelectedNode.Name = "1_01_01" And f.txtCle.Text = "254", "slot 1 found in the tree")
                ' Cleared so the check after closing sees only what closing raised.
                Shown.Clear()
                f.btnFermer.PerformClick()
            End Sub)
        Check(Not Shown.Any(Function(s) s.Contains("reporter")), "closing does not ask again after reporting")
        Check(c.lblDiagnostic.Text.Contains("Trouble panique sans agoraphobie") And c.lblDiagnostic.Text.Contains("Personnalité borderline"), "labels on the card: " & c.lblDiagnostic.Text)
        Check(Column("MainDiag") = "254" And Column("SubDiag") = "249" And Column("personnalite") = "397", "saved with the patient: " & Column("MainDiag") & Column("SubDiag") & Column("personnalite") & String.Join("|", Shown))
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub DsmVPickerFindsModifiesSavesAndSearchesTheWeb()
        Dim c = Practice("dsm5", "DSM5", "50", "NS", "NS")
        Dim url = "https://www.google.com/search?hl=fr&as_epq=Trouble+panique&as_qdr=all&as_sitesearch=fr.wikipedia.org&as_occt=any&safe=images"
        ' opened is the marker file that appears once this exact address has been opened.
        Dim opened = Browser(url)
        Through(Of DSM5_dev)(c.btnDSM,
            Sub(f)
                Check(f.lblDiag1.Text = "Trouble panique", "slot 1 read from data.vca")
                f.ToolStripButton_Diag1.PerformClick()
                Check(f.TreeView.SelectedNode.Name = "3_01_01" And f.TxtNotes.Text = "Attaques de panique récurrentes et inattendues.", "found in the tree with its notes")
                f.ToolStripLabel1.PerformClick()
                Check(Pump(Function() File.Exists(opened)), "web search address " & url)
                Pick(f.TreeView, "3_02_01")
                ' The Yes answers the confirmation raised when slot 1 is replaced.
                Answers.Enqueue(DialogResult.Yes)
                f.btnModifier.PerformClick()
                ' Node 3_02_01 carries key 41, the key the card label read after closing is
                ' checked against.
                Check(f.lblCle1.Text = "41", "slot 1 replaced")
                f.ToolStripButton4.PerformClick()
                Check(Column("MainDiag") = "41", "saved by the toolbar button")
                ' Cleared so only messages raised by closing are checked afterwards.
                Shown.Clear()
            End Sub)
        Check(Not Shown.Any(Function(s) s.Contains("reporter")), "closing does not ask again after saving")
        Check(c.lblDiagnostic.Text.Contains("Trouble dépressif caractérisé"), "DSM-5 label on the card: " & c.lblDiagnostic.Text)
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub DiagnosisLabelsFollowTheFileEdition()
        Dim c = Practice("libelles", "DSM4", "254", "NS", "397")
        ' The patient grid's table holds labels derived from the keys, so AxeI and AxeII come from
        ' its first row.
        Dim row = CType(c.dgvPatients.DataSource, DataTable).Rows(0)
        Check(row("AxeI").ToString = "Trouble panique sans agoraphobie" And row("AxeII").ToString = "Personnalité borderline", "patient list labels")
        ' The label for 271 is cut to 70 characters including the trailing dots; a key absent from
        ' the edition gives Non spécifié.
        Check(DSM.Desease("271").Length = 70 And DSM.Desease("271").EndsWith("...") And DSM.Desease("9999") = "Non spécifié", "long labels cut, unknown keys")
        ClosePracticeFile()
        ' On a DSM5 file the key is looked up in the DSM 5 table.
        Practice("libelles5", "DSM5", "21", "NS", "NS")
        Check(DSM.Desease("21") = "Schizophrénie", "DSM 5 labels on a DSM 5 file")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub MigrationRewritesDsmIVKeysOnce()
        ' Worked case: 254 becomes 50, 258 becomes 229, and 377 becomes NS, as the check after
        ' closing shows.
        Dim c = Practice("migration", "DSM4", "254", "258", "377")
        Through(Of FormMigration)(c.mnuMigration,
            Sub(f)
                Check(f.TextBox_Info.Text.Contains("DSM 5"), "explanation shown")
                ' Answers the confirmation raised before the rewrite.
                Answers.Enqueue(DialogResult.Yes)
                Shown.Clear()
                f.Button_migrationDSM.PerformClick()
                Check(Shown.Any(Function(s) s.Contains("Félicitation")), "success: " & String.Join("|", Shown))
                Shown.Clear()
                ' The edition is now DSM5, so the second click is refused and no key is mapped
                ' twice.
                f.Button_migrationDSM.PerformClick()
                Check(Shown.Any(Function(s) s.Contains("est le DSM V")), "second run refused: " & String.Join("|", Shown))
            End Sub)
        Check(Column("MainDiag") = "50" And Column("SubDiag") = "229" And Column("personnalite") = "NS", "keys rewritten once")
        ' The card now labels key 50 from the DSM 5 table.
        Check(settings.GetValue_settings("referentielDiagnostic") = "DSM5" And c.lblDiagnostic.Text.Contains("Trouble panique" & vbCrLf), "file now DSM 5: " & c.lblDiagnostic.Text)
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub MigrationLeavesADsmVFileAlone()
        ' Key 254 is set up on a file whose edition is already DSM5, so it must stay as it is.
        Dim c = Practice("dejadsm5", "DSM5", "254", "NS", "NS")
        Shown.Clear()
        Through(Of FormMigration)(c.mnuMigration, Sub(f) f.Button_migrationDSM.PerformClick())
        Check(Shown.Any(Function(s) s.Contains("est le DSM V")) And Column("MainDiag") = "254", "nothing changed: " & String.Join("|", Shown))
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub TherapyAndOwnDiagnosisListsAddEditDelete()
        Dim c = Practice("tables", "DSM5", "NS", "NS", "NS")
        Through(Of Manage_table_therapie)(c.mnuApproches,
            Sub(f)
                Dim g = f.DGV_therapie
                ' DBNull leaves the id to the table; the label and the fee fill the other columns.
                CType(g.DataSource, DataTable).Rows.Add(DBNull.Value, "EMDR", 60)
                ' Moving the current cell off a row commits it. The new row is left several times,
                ' and the count check shows it is inserted only once while the edited row is
                ' updated.
                g.CurrentCell = g.Rows(2).Cells(1)
                g.Rows(1).Cells(1).Value = "TCC adulte"
                g.CurrentCell = g.Rows(1).Cells(1)
                g.CurrentCell = g.Rows(2).Cells(1)
                g.CurrentCell = g.Rows(0).Cells(1)
                Check(Consultations.Lire("SELECT count(*) FROM therapie WHERE label_therapie='EMDR' AND honoraires=60") = "1", "row added once")
                Check(Consultations.Lire("SELECT label_therapie FROM therapie WHERE idx=2") = "TCC adulte", "row renamed")
                ' Row 2 is the approach just added, used by no patient, so it is deleted.
                g.CurrentCell = g.Rows(2).Cells(1)
                f.SupprimerToolStripMenuItem1.PerformClick()
                Check(Consultations.Lire("SELECT count(*) FROM therapie WHERE label_therapie='EMDR'") = "0", "unused row deleted")
                ' Row 1 has idx 2, the seeded patient's therapy; Cancel on the prompt keeps it.
                g.CurrentCell = g.Rows(1).Cells(1)
                Shown.Clear()
                Answers.Enqueue(DialogResult.Cancel)
                f.SupprimerToolStripMenuItem1.PerformClick()
                Check(Shown.Any(Function(s) s.Contains("utilisé")) And Consultations.Lire("SELECT count(*) FROM therapie WHERE idx=2") = "1", "used row kept")
                ' With no replacement chosen and OK pressed, the patient's therapie stays 2.
                f.ToolStripComboBox1.SelectedIndex = -1
                Answers.Enqueue(DialogResult.OK)
                f.SupprimerToolStripMenuItem1.PerformClick()
                Check(Column("therapie") = "2", "no replacement chosen: the patient keeps the approach")
            End Sub)
        ' After the dialog closes, the working window's combo is refilled from the table.
        Check(c.cbo_therapie.Items.Contains("TCC adulte") And Not c.cbo_therapie.Items.Contains("TCC"), "working window combo refilled")
        Through(Of Manage_table_therapie)(c.mnuDiagnostics,
            Sub(f)
                ' The same form edits the own-diagnosis list, whose rows hold only an id and a
                ' label.
                CType(f.DGV_therapie.DataSource, DataTable).Rows.Add(DBNull.Value, "Burn-out")
                f.DGV_therapie.CurrentCell = f.DGV_therapie.Rows(1).Cells(1)
                f.DGV_therapie.CurrentCell = f.DGV_therapie.Rows(0).Cells(1)
            End Sub)
        Check(c.cbo_mydiag.Items.Contains("Burn-out"), "own diagnosis added to the combo")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub OriginsListAddsRefusesDuplicateAndDeletes()
        Dim c = Practice("origines", "DSM5", "NS", "NS", "NS")
        Through(Of ListeManager)(c.mnuOrigines,
            Sub(f)
                ' The lower-case and upper-case codes count as one, so the second entry is refused
                ' with a message.
                For Each code In {"an", "AN"}
                    f.Btn1.PerformClick()
                    ' NewRow is shown without blocking, so Pump waits for it before the fields are
                    ' filled.
                    Dim n = AppForms.NewRow
                    Pump(Function() n.Visible)
                    n.txtCode.Text = code : n.txtLabel.Text = "Annuaire"
                    Shown.Clear()
                    n.BtnOk.PerformClick()
                    ' Cancel is needed only when OK left the dialog open after a refusal.
                    If n.Visible Then n.BtnCancel.PerformClick()
                Next
                Check(Shown.Any(Function(s) s.Contains("déjà utilisé")), "duplicate code refused")
                Check(Consultations.Lire("SELECT count(*) FROM Origines WHERE CodeOrigine='AN' AND LibelleOrigine='Annuaire'") = "1", "origin added once")
                ' PS is used by no patient and MT is the seeded patient's origin, so only PS is
                ' deleted.
                For Each code In {"PS", "MT"}
                    f.DataGridList.CurrentCell = f.DataGridList.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString = code).Cells(0)
                    f.BtnDel.PerformClick()
                Next
                Check(Consultations.Lire("SELECT count(*) FROM Origines WHERE CodeOrigine IN ('PS', 'MT')") = "1", "unused origin deleted, used one kept")
            End Sub)
        ' The combo shows labels and is refilled after closing: the new one is present and the
        ' deleted one is gone.
        Check(c.cboCodeOrigine.Items.Contains("Annuaire") And Not c.cboCodeOrigine.Items.Contains("Psychiatre"), "origin combo refilled")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub HelpPopupShowsActiveFileTopics()
        ' sujet reports whether a topic exists. The text shown next belongs to the last known
        ' topic asked for, as the file-active wording check shows.
        Check(Not explications.sujet("inconnu"), "unknown topic refused")
        Check(explications.sujet("FA_30jours"), "topic known")
        Dim e = AppForms.explications
        e.Show()
        Check(e.RT_explication.Text.Contains("Gestionnaire de File Active") And e.RT_explication.Text.Contains("gérer votre file active"), "help text: " & e.RT_explication.Text)
        e.Btn_OK.PerformClick()
        Check(Not e.Visible, "closed by OK")
    End Sub
End Module
