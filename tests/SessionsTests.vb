' The consultation tab (notes, payment, absence), balance, fees, absences, printing a session note.
Imports System.Drawing
Imports System.Drawing.Printing

''' <summary>
''' Drives the consultation tab of an open practice file through its own controls, as a user would.
''' Each test opens a fresh practice with ConsultationsTests.OpenPractice, reaches patient 1's tab
''' through DupontTab, clicks and types, then checks the form, the message texts gathered in
''' Runner's Shown list, and the database through Db. Modal dialogs are answered by handlers in
''' Runner's Dialogs and Answers, which the timer applies while the dialog runs, so each handler is
''' queued before the click that opens its dialog. Each test ends with ClosePracticeFile so the next
''' starts with no practice open. DrawPages renders a PrintDocument into images.
''' </summary>
Public Module SessionsTests

    ' DUPONT's consultation tab, opened from the patient list's context menu.
    Private Function DupontTab(c As Consultations) As Consultations.OngletConsult
        ' Patient 1 must be current before the context-menu item is clicked. OngletConsultation(1)
        ' then looks up the tab opened for that patient, and returns Nothing once it is closed.
        c.ChangePatientCourant(1)
        c.cmsConsultations.PerformClick()
        Return c.OngletConsultation(1)
    End Function

    <Fact> Public Sub TabOpensOnceSaysSoAndClosesWithCtrlW()
        Dim c = ConsultationsTests.OpenPractice("onglet")
        Dim o = DupontTab(c)
        ' And binds tighter than AndAlso, so the whole right side, which reads o's controls, is
        ' evaluated only when o is not Nothing.
        Check(o IsNot Nothing AndAlso c.TabControl1.SelectedTab Is o And o.lblPos.Text = "3/3" And o.txtRem.Text = "malade", "tab on the newest session")
        Shown.Clear()
        ' Asking again for a patient whose tab is already open only shows the information message.
        ' The tab count stays the same.
        c.CreerOngletConsult("ID = 1", 1, True, True)      ' as the statistics screen opens it
        Check(Shown.Contains("Information: " & "Vous avez déjà ouvert cet onglet.") And c.TabControl1.TabPages.Count = 3, "message 31, no second tab")
        o.txtTarif.Focus()                                 ' the caret in the selected, last tab
        ' OnKeyDown is protected, so reflection raises it on the Consultations form with a Ctrl+W
        ' key, as a real keystroke would.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New KeyEventArgs(Keys.Control Or Keys.W)})
        Check(c.TabControl1.TabPages.Count = 2 And c.OngletConsultation(1) Is Nothing, "Ctrl+W closed it")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub NewSessionSavedNavigatedAndEdited()
        Dim c = ConsultationsTests.OpenPractice("seance")
        Dim o = DupontTab(c)
        ' Set only around the saves and put back to False afterwards, so the other tests run with
        ' it off.
        ClassVelriNix.IsPrntInstall = True                 ' tests begin behind the licence check
        o.btnNouv.PerformClick()
        ' A new session starts on today's date with the patient's approach and fee. The absence
        ' note starts empty and disabled.
        Check(o.dtpDate.Value.Date = Date.Today And o.cboType.Text = "TCC" And o.txtHono.Text = "60" And Not o.txtRem.Enabled And o.txtRem.Text = "", "blank session with the patient's approach and fee")
        o.rtbNotes.Text = "Séance du jour" : o.txtTarif.Text = "50" : o.cboPaie.Text = "Chèque" : o.txtCheque.Text = "7654321"
        ' Queued before the menu click because AutocompleteSource opens modally and the click
        ' returns only once the handler has saved the edited list.
        ConsultationsTests.OnDialog(Of AutocompleteSource)(Sub(f)
                                                             f.ListBoxCollection.Items.Add("retard")
                                                             f.BtnSaveExit.PerformClick()
                                                         End Sub)
        c.mnuSaisieAbsence.PerformClick()
        ' Is checks that the text box uses the very collection held in ListeAbsence, not a copy.
        Check(o.txtRem.AutoCompleteCustomSource Is c.ListeAbsence AndAlso c.ListeAbsence.Contains("retard"), "absence note completes from its edited list")
        o.txtInfoPaie.Text = "reste 10" : o.chkAbsent.Checked = True : o.txtRem.Text = "retard"
        o.btnSave.PerformClick()
        ' Each field lands in its own column: payment by cheque is stored as 'CH', the absent flag
        ' as the text 'True' in CodeBanque, the absence note in RemTarif and the payment info in
        ' ProchSceance. A count of "1" means exactly one row matches them all.
        Check(Db("select count(*) from ConsultationNew where PatientID=1 and TypePaie='CH' and TarifConsult=50 and NumCheque=7654321 and CodeBanque='True' and RemTarif='retard' and ProchSceance='reste 10' and honoraires=60 and typeconsultation=2 and Observations like '%du jour%'") = "1", "saved")
        ' The practice starts with 3 sessions (3/3 above), so the saved one becomes the 4th and is
        ' shown as the newest.
        Check(o.lblPos.Text = "4/4", "shown as the newest: " & o.lblPos.Text)
        o.btnPrem.PerformClick()
        Check(o.lblPos.Text = "1/4" And o.txtTarif.Text = "60" And o.cboPaie.Text = "Chèque" And Not o.chkAbsent.Checked And o.rtbNotes.Text.Contains("première"), "first session")
        o.txtInfoPaie.Text = "réglé"
        o.btnSave.PerformClick()
        ClassVelriNix.IsPrntInstall = False
        ' The first session is dated 2024/1/5 in Access date syntax. The count stays at 4, so
        ' saving an existing session updates its row instead of adding one.
        Check(Db("select ProchSceance from ConsultationNew where PatientID=1 and DateConsult=#2024/1/5#") = "réglé" And Db("select count(*) from ConsultationNew") = "4", "edited in place")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub NonNumericAmountIsRefusedAndColoured()
        Dim c = ConsultationsTests.OpenPractice("montant")
        Dim o = DupontTab(c)
        ClassVelriNix.IsPrntInstall = True
        o.btnNouv.PerformClick()
        o.txtTarif.Text = "4x" : o.cboPaie.Text = "Espèces"
        o.btnSave.PerformClick()
        ClassVelriNix.IsPrntInstall = False
        ' Only the bad amount turns red. The fee field stays white, and the count still at 3 shows
        ' nothing was inserted.
        Check(o.txtTarif.BackColor = Color.Red And o.txtHono.BackColor = Color.White And Db("select count(*) from ConsultationNew") = "3", "refused, amount coloured")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub RestrictedModeRefusesBackDatedAndEditedSessions()
        Dim c = ConsultationsTests.OpenPractice("restreint")
        Dim o = DupontTab(c)
        Shown.Clear()
        o.txtInfoPaie.Text = "modifié"
        o.btnSave.PerformClick()
        ' Enqueued only after the first refusal, which takes the default OK, so the Yes answers
        ' the next message box that appears.
        Answers.Enqueue(DialogResult.Yes)                  ' message 35: leave the refused change
        o.btnNouv.PerformClick()
        o.dtpDate.Value = Date.Today.AddDays(-3) : o.txtTarif.Text = "60" : o.cboPaie.Text = "Espèces"
        o.btnSave.PerformClick()
        Check(Shown.Contains("Information: " & "Vous n'avez pas le droit de modifier vos notes de séances.") And Shown.Contains("Information: " & "Vous n'avez pas le droit de créer une séance antérieure à aujourd'hui."), "messages 88 and 87: " & String.Join("|", Shown))
        ' Both refusals leave the table as it was: still 3 rows, and no row carries the edited
        ' payment info.
        Check(Db("select count(*) from ConsultationNew") = "3" And Db("select count(*) from ConsultationNew where ProchSceance='modifié'") = "0", "nothing written")
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub BalanceAndUnpaidSummary()
        Dim c = ConsultationsTests.OpenPractice("solde")
        Dim o = DupontTab(c)
        Dim d = " " & ClassVelriNix.devise
        ' The expected text is built from the same langue labels the program uses, so only the
        ' figures and layout are checked. The currency follows the 100 and 80 amounts but not the
        ' 40. The sample sessions give a count of 2 and a balance of -80.
        Check(o.lblSolde.Text = langue.label(183) & "100" & d & langue.label(185) & "40" & langue.label(187) & vbCrLf & langue.label(73) & " : 2" & langue.label(189) & langue.label(190) & "80" & d & "   |   Solde : -80" & d, "summary: " & o.lblSolde.Text)
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub HonorairesShowsFeesAndBalance()
        Dim c = ConsultationsTests.OpenPractice("honoraires")
        Dim o = DupontTab(c)
        o.btnHono.PerformClick()
        Dim h = Application.OpenForms.OfType(Of honoraires).Single()
        ' There is one row per consultation. Cells are compared late-bound, so Value = -20
        ' compares numerically whatever type the cell holds.
        Check(h.DGV_honoraires.Rows.Count = 3 And h.DGV_honoraires.Rows(0).Cells(6).Value = "OUI" And h.DGV_honoraires.Rows(1).Cells(5).Value = -20, "fee history")
        ' Unlike lblSolde, the balance text puts the currency directly after the amount, with no
        ' space.
        Check(h.StatusLbl.Text = "| 3 consultations." And h.ToolStripStatusLabel_balance.Text = "Le patient vous doit 80" & ClassVelriNix.devise, "balance: " & h.ToolStripStatusLabel_balance.Text)
        h.Close()
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub HonorairesCorrectionMenuOnlyForAdvancedUser()
        Dim c = ConsultationsTests.OpenPractice("correction")
        c.ChangePatientCourant(1)
        c.mnuHonoraires.PerformClick()
        Dim h = Application.OpenForms.OfType(Of honoraires).Single()
        Check(h.DGV_honoraires.ContextMenuStrip Is Nothing, "no correction menu for a normal user")
        h.Close()
        ClassVelriNix.AdvancedUser = True
        ' The flag is raised only for this click and reset right after, yet the menu is still
        ' attached below. So the form reads it while opening.
        c.mnuHonoraires.PerformClick()
        ClassVelriNix.AdvancedUser = False
        ' Single requires exactly one honoraires form, which is why the first one was closed
        ' before reopening.
        h = Application.OpenForms.OfType(Of honoraires).Single()
        Check(h.DGV_honoraires.ContextMenuStrip Is h.ContextMenuStrip1, "correction menu for the advanced user")
        h.Close()
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub AbsencesListsMissedSessions()
        Dim c = ConsultationsTests.OpenPractice("absences")
        Dim o = DupontTab(c)
        o.btnAbs.PerformClick()
        Dim a = Application.OpenForms.OfType(Of absences).Single()
        ' AndAlso keeps Rows(0) from being read unless the title matches and exactly one row is
        ' listed.
        Check(a.Text = "Absences de DUPONT Jean" And a.DGV_absences.Rows.Count = 1 AndAlso a.DGV_absences.Rows(0).Cells(7).Value = "malade" And a.DGV_absences.Rows(0).Cells(6).Value = "OUI", "missed session listed")
        a.Close()
        ClosePracticeFile()
    End Sub

    <Fact> Public Sub PrintBoxPrintsTheSessionNote()
        Dim c = ConsultationsTests.OpenPractice("impression")
        ' Written before the tab opens, so the print text checked below reads this value.
        Global.VelriNix.SQL.connex_Action("UPDATE PatientNew SET personnalite='254' WHERE PatientID=1")   ' a key of the sample data.vca
        Dim o = DupontTab(c)
        Dim text = "", pages = 0
        Dim box As PrintBox = Nothing
        Dialogs.Add(Function(f)
                        If Not TypeOf f Is PrintBox Then Return False
                        box = CType(f, PrintBox)
                        box.chk_demande.Checked = True : box.chk_diachronie.Checked = True : box.MaskedTextBoxNseances.Text = "2"
                        box.Btn_Appliquer.PerformClick()
                        ' BeginInvoke posts the Print click so it runs after this handler has
                        ' returned and AnswerDialogs has removed it, instead of inside the timer
                        ' tick. The print dialog it opens is then answered by the next handler.
                        box.BeginInvoke(New Action(Sub() box.Btn_Print.PerformClick()))
                        Return True
                    End Function)
        ' Mono's print dialog (no printer here): the note is read and its pages drawn, then Cancel.
        Dialogs.Add(Function(f)
                        ' Matched by type name and caption. Or evaluates both sides, which is
                        ' harmless here.
                        If Not f.GetType().Name.Contains("DialogForm") Or f.Text <> "Print" Then Return False
                        ' The text and the pages are taken while the PrintBox is still open. Once
                        ' Cancel is set the PrintBox closes, and the check below expects it
                        ' disposed.
                        text = box.PrintRTF.Text
                        pages = DrawPages(box.PrintRTF.PrintDocument)
                        f.DialogResult = DialogResult.Cancel
                        Return True
                    End Function)
        o.btnPrint.PerformClick()
        Check(box IsNot Nothing AndAlso PrintBox.PatientID = 1, "PrintBox opened on the patient")
        Check(text.Contains("NOTE DE SEANCE DE D Jean") And text.Contains(vbLf & "Motif de la première consultation") And text.Contains("anxiété"), "patient part: " & text)
        Check(text.Contains("sommeil" & vbLf & "Diagnostic") And text.Contains("Personnalité / Autre : (300.01)"), "keywords, DSM labels from data.vca: " & text)
        Check(text.Contains("diachronique : " & vbLf & "Motivation") And text.Contains("deuxième séance") And Not text.Contains("première séance"), "diachronic part and the last sessions: " & text)
        ' Dialogs.Count = 0 shows that both handlers ran and were removed.
        Check(pages >= 1 And Dialogs.Count = 0 And box.IsDisposed, "pages drawn, PrintBox closed")
        Check(settings.GetValue_settings("impression_NombreSeance") = "2" And settings.GetValue_settings("impression_diachronie") = "True", "print defaults saved")
        ClosePracticeFile()
    End Sub

    ' Runs the stand-in's PrintDocument page by page into a bitmap, as a print preview does; the pages are
    ' saved as PNG files under Work. Returns the page count.
    Private Function DrawPages(doc As PrintDocument) As Integer
        ' OnBeginPrint and OnPrintPage are protected, so reflection raises them directly. The
        ' document's handlers then run with no print controller or printer.
        Dim raise = Function(name As String, e As EventArgs) GetType(PrintDocument).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(doc, {e})
        raise("OnBeginPrint", New PrintEventArgs())
        Dim n = 0, more = True
        ' The 20-page cap ends the loop even if a handler keeps setting HasMorePages.
        Do While more And n < 20
            Using bmp As New Bitmap(850, 1100), g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                ' The margins are 650 by 900 at offset 100, so they span 100 to 750 across and 100
                ' to 1000 down, leaving 100 pixels on each side of the 850 by 1100 page.
                Dim e As New PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing)
                raise("OnPrintPage", e)
                n += 1
                more = e.HasMorePages
                ' n is incremented before saving, so the files are named note-page1.png,
                ' note-page2.png and so on.
                bmp.Save(Path.Combine(Work, "note-page" & n & ".png"))
            End Using
        Loop
        ' A one-page note sets HasMorePages to False on the first pass, so this returns 1.
        Return n
    End Function
End Module
