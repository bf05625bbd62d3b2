' The clinical-text editor (tit_editeur) opened from the working window, its presets,
' export, print, spell-check and the pasting of scored questionnaires.
Imports System.Reflection

Public Module Editor

    ' Dupont Jean (PatientID 1, online login "|dupontjean") and Martin Paul (2, no results).
    Private Const PATIENTS As String = "INSERT INTO PatientNew (Nom, Prenom, Sexe, Actif, Anamnese, therapie, mydiag, MainDiag, SubDiag, personnalite, CodeOrigine, DateNaiss, TelPort, CodePost, MotifConsult) VALUES " &
        "('Dupont', 'Jean', 'H', 1, 'Premier entretien : plainte anxieuse', 1, 1, 'NS', 'NS', 'NS', 'NS', '1980-05-04', '0102030405', '75001', 'Anxiété'), " &
        "('Martin', 'Paul', 'H', 1, '', 1, 1, 'NS', 'NS', 'NS', 'NS', '1975-02-03', '0102030406', '75002', 'Deuil')"

    ' Opens a practice file with the two patients and shows the card of the given one.
    Private Function OpenPatient(name As String, id As Integer) As Consultations
        Dim vcb = Path.Combine(Work, name & ".vcb")
        ' An existing file is reused, so reopening the same name keeps what an earlier step saved.
        If Not File.Exists(vcb) Then vcb = MakeVcb(name, "secret77", PATIENTS)
        OpenWith(vcb, "secret77")
        Dim c = AppForms.Consultations
        ' The detail tab is selected before the patient changes, so his clinical texts are loaded.
        c.TabControl1.SelectedTab = c.TabPageDetail
        c.ChangePatientCourant(id)
        Return c
    End Function

    ' The Anamnèse text of the card (first tab of the clinical file).
    Private Function Anamnese(c As Consultations) As RichTextBox
        ' The first RichTextBox on the first clinical tab is the Anamnèse text.
        Return c.TabControlClinique.TabPages(0).Controls.OfType(Of RichTextBox)().First()
    End Function

    ' Double-click on a clinical text: the editor it opens.
    Private Function Edit(rtb As RichTextBox) As tit_editeur
        ' The protected OnMouseDoubleClick is called through reflection to open the editor as a
        ' double-click does.
        GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(rtb, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
        ' LastOrDefault picks the newest editor if older ones are still open.
        Dim ed = Application.OpenForms.OfType(Of tit_editeur)().LastOrDefault()
        Check(ed IsNot Nothing AndAlso Pump(Function() ed.Visible), "editor opened")
        Return ed
    End Function

    ' Fichier > Vérouiller, with no backup asked (not this issue's job).
    ' Closes the editor without saving, then the practice file.
    Private Sub CloseAll(ed As tit_editeur)
        ' No is queued for a possible save prompt. Clear then drops that answer if no prompt
        ' appeared, so it cannot answer the next test's dialog.
        Answers.Enqueue(DialogResult.No)
        ed.Close()
        Answers.Clear()
        ClosePracticeFile()
    End Sub

    ' Answers items 1..n with a value, some items with their own: (n, value, item, value, item, value...).
    Private Function Replies(n As Integer, value As Integer, ParamArray itemValue() As Integer) As Integer()
        ' Items are 1-based and the extra arguments come in (item, value) pairs. For example,
        ' Replies(20, 3, 4, 1, 5, 1) gives twenty 3s with items 4 and 5 set to 1.
        Dim r = Enumerable.Repeat(value, n).ToArray()
        For i = 0 To itemValue.Length - 1 Step 2
            r(itemValue(i) - 1) = itemValue(i + 1)
        Next
        Return r
    End Function

    ' Lines of scores.txt (stand-in server) for a login: one questionnaire's answers to items 1..n.
    Private Sub ServeScores(login As String, questionnaire As Integer, answers() As Integer)
        ' Each line is "login|date|questionnaire|item|value". Lines are appended, so several
        ' questionnaires pile up for one login.
        File.AppendAllLines(Path.Combine(ServerData, "scores.txt"), answers.Select(Function(v, i) $"{login}|2025-03-04|{questionnaire}|{i + 1}|{v}"))
    End Sub

    ' The report of one questionnaire, through results.xml and results.xsd as the paste reads them.
    Private Function Score(questionnaire As Integer, answers() As Integer) As String
        ' The results.xml written here holds one answer element per item, all for the given
        ' questionnaire.
        File.WriteAllText(ClassVelriNix.MyDocumentFolderResultXML, "<results><passation><login>regles</login><date>2025-03-04</date></passation>" &
            String.Concat(answers.Select(Function(v, i) $"<reponse><questionnaire>{questionnaire}</questionnaire><question>{i + 1}</question><valeur>{v}</valeur></reponse>")) & "</results>")
        ' LoadDataSetXMLDataSample.Main scores the file into the shared cotations.cotation, which
        ' is read once the file has been deleted.
        LoadDataSetXMLDataSample.Main()
        File.Delete(ClassVelriNix.MyDocumentFolderResultXML)
        Return cotations.cotation
    End Function

    <Fact> Public Sub EditClinicalTextAndSave()
        Dim c = OpenPatient("editeur", 1)
        Dim ed = Edit(Anamnese(c))
        Dim t = ed.titRichTxtCtrl
        Check(t.Text.TrimEnd() = "Premier entretien : plainte anxieuse" And ed.Text.Contains("Dupont Jean"), "editor shows the text: " & t.Text)
        ' The first 7 characters are "Premier"; every format button below applies to this
        ' selection.
        t.Select(0, 7)
        ed.GrasStripButton.PerformClick() : ed.ItalicStripButton.PerformClick() : ed.soulignerStripButton.PerformClick()
        ed.cboTaille.SelectedIndex = ed.cboTaille.Items.IndexOf("14")
        ed.cboFontFamily.SelectedIndex = ed.cboFontFamily.Items.IndexOf("DejaVu Serif")
        ed.centrerToolStripButton1.PerformClick()
        ed.pucesStripButton.PerformClick()
        Dialogs.Add(Function(f)
                        ' Mono's colour dialog: the base colour that is pure red, then OK.
                        Dim rouge = f.Controls.Cast(Of Control)().First(Function(x) x.GetType().Name = "BaseColorControl").Controls.Cast(Of Control)().First(Function(x) CType(x.GetType().GetProperty("InternalColor").GetValue(x), Drawing.Color).ToArgb() = Drawing.Color.Red.ToArgb())
                        ' OnClick is protected, so reflection is used to pick the colour.
                        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(rouge, {EventArgs.Empty})
                        f.Controls.OfType(Of Button)().First(Function(x) x.Text = "OK").PerformClick()
                        Return True
                    End Function)
        ed.couleurtexteStripButton.PerformClick()
        ' The text is reselected so SelectionFont and SelectionColor read the formatted word.
        t.Select(0, 7)
        Check(t.SelectionFont.Bold And t.SelectionFont.Italic And t.SelectionFont.Underline And t.SelectionFont.Size = 14 And t.SelectionFont.Name = "DejaVu Serif", "bold italic underlined 14 pt serif: " & t.SelectionFont.ToString)
        Check(t.SelectionColor.ToArgb() = Drawing.Color.Red.ToArgb(), "red: " & t.SelectionColor.ToString)
        ' Mono's RichTextBox keeps no bullet (SelectionBullet always False): the button state shows the call.
        Check(ed.pucesStripButton.Checked, "bullets")
        Check(t.SelectionAlignment = HorizontalAlignment.Center, "centred")
        ed.CopierToolStripButton.PerformClick()
        ' 8 is the length of "anxieuse", so fin is the position just after it.
        Dim fin = t.Text.IndexOf("anxieuse") + 8
        t.Select(fin, 0)
        ' The copied "Premier" is pasted at fin, directly after "anxieuse".
        ed.CollerToolStripButton.PerformClick()
        Check(t.Text.TrimEnd().EndsWith("anxieusePremier"), "pasted at the end: " & t.Text)
        ' The same 7 pasted characters are selected and cut, which brings back the original
        ' ending.
        t.Select(fin, 7)
        ed.CouperToolStripButton.PerformClick()
        Check(t.Text.TrimEnd().EndsWith("anxieuse"), "cut: " & t.Text)
        ' 8 characters select "plainte " with its trailing space, so undo has something to
        ' restore.
        t.Select(t.Text.IndexOf("plainte"), 8)
        ed.CouperToolStripButton.PerformClick()
        ed.AnnulerStripButton.PerformClick()
        Check(t.Text.Contains(": plainte"), "cut undone (Mono's undo drops the last character cut): " & t.Text)
        t.Select(t.Text.IndexOf("anxieuse") + 8, 0)
        t.SelectedText = " ; suivi"
        ed.EnregistrerToolStripButton.PerformClick()
        ' Saving hides the editor and writes its text back into the card's Anamnèse box.
        Check(Not ed.Visible And Anamnese(c).Text.TrimEnd() = t.Text.TrimEnd(), "handed back: " & Anamnese(c).Text)
        Dim saved = Consultations.Lire("SELECT Anamnese FROM PatientNew WHERE PatientID=?", 1)
        ' The column keeps RTF, so the formatting survives along with the text.
        Check(saved.StartsWith("{\rtf") And saved.Contains("suivi"), "saved in PatientNew: " & saved)
        ClosePracticeFile()
        ' The same file is reopened; OpenPatient reuses it, so the check reads what was saved.
        c = OpenPatient("editeur", 1)
        Dim back = Anamnese(c)
        back.Select(0, 7)
        ' Bold on the first word shows the formatting came back from the database, not just the
        ' words.
        Check(back.Text.TrimEnd().EndsWith("anxieuse ; suivi") And back.SelectionFont.Bold, "text back after reopening: " & back.Rtf)
        CloseAll(ed)
    End Sub

    <Fact> Public Sub SizeBoxFollowsTheCaretWithoutResizing()
        Dim ed = Edit(Anamnese(OpenPatient("tailles", 1)))
        Dim t = ed.titRichTxtCtrl
        ' Mono's RichTextBox keeps whole sizes only (\fs15 reads as 7): 7 points, a size the list lacks.
        t.Rtf = "{\rtf1{\fonttbl{\f0 DejaVu Sans;}}\f0\fs14 petit\par}"
        t.Select(0, 5)
        ' The size box shows 7 even though its list lacks that value, and the text is not resized
        ' to a listed size.
        Check(ed.cboTaille.Text = "7" And t.SelectionFont.Size = 7, $"size {ed.cboTaille.Text} kept: {t.SelectionFont.Size}")
        CloseAll(ed)
    End Sub

    <Fact> Public Sub PresetCustomisedThenInserted()
        Dim ed = Edit(Anamnese(OpenPatient("presets", 1)))
        Check(Not ed.Preset1ToolStripMenuItem.Available, "no preset1 yet")
        Dim restored = False
        Dialogs.Add(Function(f)
                        ' The first time a preset form appears, Restore is posted and False
                        ' returned, so this handler stays registered for a later preset form.
                        If Not TypeOf f Is preset Then Return False
                        Dim p As preset = f
                        If Not restored Then
                            restored = True
                            p.BeginInvoke(New Action(AddressOf p.ButtonRestore.PerformClick))
                            Return False
                        End If
                        ' The edit waits until entry 0 is the Anamnèse preset.
                        If Not p.ComboBoxPreset.Items(0).ToString().Contains("Anamnèse") Then Return False
                        p.ComboBoxPreset.SelectedIndex = 0
                        p.TextBoxtitle.Text = "Mon anamnèse"
                        p.btnMAJ.PerformClick()
                        ' Closed outside this answer, so that its closing message box gets answered.
                        p.BeginInvoke(New Action(AddressOf p.Close))
                        Return True
                    End Function)
        ed.PersonnaliserToolStripMenuItem.PerformClick()
        Check(ed.Preset1ToolStripMenuItem.Available And ed.Preset1ToolStripMenuItem.Text = "Mon anamnèse", "changed preset in the menu: " & ed.Preset1ToolStripMenuItem.Text)
        ed.titRichTxtCtrl.Select(0, 0)
        ed.Preset1ToolStripMenuItem.PerformClick()
        ' With the caret at 0, the preset text comes before the existing anamnesis.
        Check(ed.titRichTxtCtrl.Text.StartsWith("Histoire familiale") And ed.titRichTxtCtrl.Text.Contains("Premier entretien"), "preset inserted at the caret: " & ed.titRichTxtCtrl.Text)
        CloseAll(ed)
    End Sub

    <Fact> Public Sub ExportAsTextAndRtf()
        Dim ed = Edit(Anamnese(OpenPatient("export", 1)))
        Dim txt = Path.Combine(Work, "anamnese.txt"), rtf = Path.Combine(Work, "anamnese.rtf")
        ' The extension of the chosen path selects plain-text or RTF output.
        ChooseFile(txt)
        ed.EnregistrersousToolStripMenuItem.PerformClick()
        Check(File.Exists(txt) AndAlso File.ReadAllText(txt) = ed.titRichTxtCtrl.Text, "text export")
        ChooseFile(rtf)
        ed.EnregistrersousToolStripMenuItem.PerformClick()
        Check(File.Exists(rtf) AndAlso File.ReadAllText(rtf).StartsWith("{\rtf") And File.ReadAllText(rtf).Contains("plainte anxieuse"), "RTF export")
        CloseAll(ed)
    End Sub

    <Fact> Public Sub PrintProducesPages()
        Dim ed = Edit(Anamnese(OpenPatient("impression", 1)))
        ' 150 lines ensure the text runs to more than one page.
        ed.titRichTxtCtrl.Text = String.Join(vbLf, Enumerable.Range(1, 150).Select(Function(i) "Ligne " & i))
        Dim doc = ed.titRichTxtCtrl.PrintDocument
        Dim printed = 0
        ' The handler counts PrintPage events, whether Print raises them or the loop below does.
        AddHandler doc.PrintPage, Sub(s, e) printed += 1
        Dialogs.Add(Function(f)
                        If f.Text <> "Print" Then Return False
                        f.Controls.OfType(Of Button)().First(Function(x) x.Text = "OK").PerformClick()
                        Return True
                    End Function)
        Try
            ed.ImprimerToolStripMenuItem.PerformClick()
        Catch ex As Drawing.Printing.InvalidPrinterException
            ' No printer on this machine: Mono's PrintDocument.Print stops before the first page.
        End Try
        Check(Dialogs.Count = 0, "print dialog answered")
        ' If Print stopped before any page, the events are raised by hand on bitmap graphics sized
        ' 850 × 1100 with 100-unit margins.
        If printed = 0 Then
            ' The pages the PrintDocument draws, raised as Print raises them.
            Dim raise = Sub(name As String, args As EventArgs) GetType(Drawing.Printing.PrintDocument).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(doc, {args})
            raise("OnBeginPrint", New Drawing.Printing.PrintEventArgs)
            Dim page As Drawing.Printing.PrintPageEventArgs
            Do
                Dim bmp As New Drawing.Bitmap(850, 1100)
                page = New Drawing.Printing.PrintPageEventArgs(Drawing.Graphics.FromImage(bmp), New Drawing.Rectangle(100, 100, 650, 900), New Drawing.Rectangle(0, 0, 850, 1100), New Drawing.Printing.PageSettings)
                raise("OnPrintPage", page)
            Loop While page.HasMorePages And printed < 10
        End If
        ' Between 2 and 9 pages show that the text paginated and then stopped.
        Check(printed >= 2 And printed < 10, "pages printed: " & printed)
        CloseAll(ed)
    End Sub

    <Fact> Public Sub SpellCheckGivesTextBack()
        Dim ed = Edit(Anamnese(OpenPatient("orthographe", 1)))
        ' The text is kept before the check so the round trip can be compared character for
        ' character.
        Dim t = ed.titRichTxtCtrl, before = t.Text
        Check(ed.ToolStripButton1.Available, "spell-check offered (Word stand-in)")
        ed.ToolStripButton1.PerformClick()
        ' Through Word the text comes back whole, Word's own last paragraph mark left out.
        Check(t.Text = before, "text back: [" & t.Text & "] from [" & before & "]")
        CloseAll(ed)
    End Sub

    ' The editor asks scoring.php?user=|dupontjean (ClassVelriNix.MakeIdQuestionnaire: ftp_file|nomprenom).
    <Fact> Public Sub PasteQuestionnaireScores()
        ' Four questionnaires are served for the login: 7, 13, 26 and 45, with 30, 19, 20 and 90
        ' items.
        ServeScores("dupontjean", 7, Replies(30, 2))
        ServeScores("dupontjean", 13, Replies(19, 1))
        ServeScores("dupontjean", 26, Replies(20, 3, 4, 1, 5, 1, 10, 1, 18, 1, 19, 1))
        ServeScores("dupontjean", 45, Replies(90, 4))
        Dim ed = Edit(Anamnese(OpenPatient("scores", 1)))
        Dim t = ed.titRichTxtCtrl
        ' At the end of the text: Mono's RichTextBox puts the paragraphs of RTF inserted inside a line after that line.
        t.Select(t.TextLength, 0)
        ed.CollerLesRésultatsDesQuestionnairesToolStripMenuItem.PerformClick()
        ' The pasted date is today's day and month.
        Check(t.Text.StartsWith("Premier entretien : plainte anxieuse") And t.Text.Contains("Date de passation : " & Now.Day & "/" & Now.Month), "pasted at the caret: " & t.Text)
        Check(t.Text.Contains("Sujet souffrant d'un trouble d'anxiété généralisé") And t.Text.Contains("menace physique (score = 10/20)"), "7 scored: " & t.Text)
        Check(t.Text.Contains("(la pensée est moralement équivalente à l'action) [12]"), "13 scored")
        Check(t.Text.Contains("Score total : 70") And t.Text.Contains("Sujet alexithymique"), "26 scored")
        ' 12 is the length of "Somatisation", the factor whose formatting is checked.
        t.Select(t.Text.IndexOf("Somatisation"), 12)
        Check(t.SelectionColor.ToArgb() = Drawing.Color.Red.ToArgb() And t.SelectionFont.Bold, "SCL-90-R factor above T 70 in bold red: " & t.SelectionColor.ToString)
        CloseAll(ed)
    End Sub

    <Fact> Public Sub LoginWithNoResultsPastesNothing()
        Dim ed = Edit(Anamnese(OpenPatient("sansresultat", 2)))
        ' A leftover block in the shared cotation shows that a login with no scores does not paste
        ' stale results.
        cotations.cotation = "\b Bloc d'un autre patient\b0\par "
        Shown.Clear()
        ed.CollerLesRésultatsDesQuestionnairesToolStripMenuItem.PerformClick()
        Check(ed.titRichTxtCtrl.Text.Trim() = "", "nothing pasted: " & ed.titRichTxtCtrl.Text)
        ' Label 504 is the message shown when there is nothing to paste.
        Check(Shown.Any(Function(s) s.Contains(langue.label(504))), "says so: " & String.Join("|", Shown))
        CloseAll(ed)
    End Sub

    <Fact> Public Sub ScoresFallInTheirBandAtTheBounds()
        ' Questionnaire 7 sums to 28 × 2 = 56 once items 29 and 30 are 0. For 46 the items sum to
        ' 8, and reversing item 1's -2 adds 2, which gives 10.
        Check(Score(7, Replies(30, 2, 29, 0, 30, 0)).Contains("Sujet souffrant d'un trouble d'anxiété généralisé"), "worry themes: 56 is generalised anxiety")
        Check(Score(46, Replies(30, 0, 1, -2, 3, 2, 6, 2, 7, 2, 8, 2)).Contains("Résultat : \b0 10 (le score va de -90 à +90) ( comportement bien affirmé"), "Rathus: 10 (reversed item 1 counted) is well asserted")
    End Sub

    <Fact> Public Sub ReversedItemsFollowTheirItemNumber()
        ' Forty 2s with item 39 at 0 must give the score shown, which shows item 39 is scored in
        ' reverse.
        Check(Score(50, Replies(40, 2, 39, 0)).Contains("9 / 120"), "EAT: item 39 reversed")
        Check(Score(40, Replies(91, 3, 1, 5, 7, 1)).Contains("Recherche de la minceur : 5 "), "eating disorders inventory: item 1 reversed, item 7 direct")
        ' Items 24, 33 and 47 set to 0 among a hundred 1s give the two scale values checked below.
        Dim epq = Score(11, Replies(100, 1, 24, 0, 33, 0, 47, 0))
        Check(epq.Contains("'psychoticisme' = 13 ") And epq.Contains("'extraversion'  = 23 "), "EPQ-R: items 24, 33, 47 reversed extraversion")
        ' Twenty-four direct 1s give 24; item 14 answered 1 counts 8, so the total is 32.
        Check(Score(47, Replies(25, 1, 14, 1)).Contains("Résultat : 32 "), "MSP-25: item 14 answered 1 counts 8")
        ' Only item 3 is non-zero (4), so the problem-solving subscale is 4 out of 25.
        Check(Score(16, Replies(25, 0, 3, 4)).Contains("aide à résoudre les problèmes : \b0 4/25"), "why worry: item 3 is problem solving")
    End Sub

End Module
