Imports System.Data.OleDb

Partial Public Class Consultations

#Region "Onglets de consultation"

    ''' <summary>
    ''' Opens (or, when already open, selects and, with avertir, says so by message 31) the
    ''' consultation tab of a patient. Called by the list and by the statistics screen
    ''' (ensemble.Statistiques.vb: "ID = n", id, True, True).
    ''' </summary>
    Public Sub CreerOngletConsult(ByVal titre As String, ByVal idPatient As Integer, ByVal selectionner As Boolean, ByVal avertir As Boolean)
        ' The existing tab is looked up first, so this method never opens a second tab for the
        ' same patient; titre is only used when a tab is built.
        Dim onglet As OngletConsult = OngletConsultation(idPatient)
        If onglet Is Nothing Then
            ' A new tab is added to the window before Charger fills it; a patient with no session
            ' yet ends Charger on a blank new session (Nouvelle).
            onglet = New OngletConsult(Me, idPatient, titre)
            TabControl1.TabPages.Add(onglet)
            onglet.Charger()
        ElseIf avertir Then
            langue.message(31, MsgBoxStyle.Information)
        End If
        ' Selection applies both to a new tab and to one already open; with selectionner False a
        ' new tab is added without leaving the current page.
        If selectionner Then TabControl1.SelectedTab = onglet
    End Sub

    ''' <summary>
    ''' Nothing when the patient has no open tab; mnuSupprimer relies on this to refuse deleting a
    ''' patient whose sessions are on screen.
    ''' </summary>
    Friend Function OngletConsultation(idPatient As Integer) As OngletConsult
        Return TabControl1.TabPages.OfType(Of OngletConsult).FirstOrDefault(Function(o) o.PatientID = idPatient)
    End Function

    ''' <summary>
    ''' Wired to the toolbar button and to a double-click on the tab control, and called by Ctrl+W;
    ''' on the list or card page the selected tab is not an OngletConsult and nothing happens.
    ''' </summary>
    Private Sub FermerOnglet() Handles btnFermerOnglet.Click, TabControl1.MouseDoubleClick
        If TypeOf TabControl1.SelectedTab Is OngletConsult Then CType(TabControl1.SelectedTab, OngletConsult).Fermer()
    End Sub

    ''' <summary>
    ''' One patient's sessions (ConsultationNew), newest first, shown one at a time through
    ''' Navigateur: date, session note (RTF), amount paid, payment type, cheque number, absence
    ''' (CodeBanque 'True' + note RemTarif), payment note (ProchSceance), fee and session type;
    ''' checked by TestConsult; the patient's summary and balance beside them.
    ''' </summary>
    Friend Class OngletConsult
        Inherits TabPage

        ''' <summary>
        ''' Key of the tab: OngletConsultation finds the tab by it and every query of the tab is
        ''' filtered on it.
        ''' </summary>
        Friend PatientID As Integer
        Private frm As Consultations
        Private nav As Navigateur
        Private test As New TestConsult
        ''' <summary>
        ''' True from Nouvelle until the next FinSaisie; Enregistrer then runs an INSERT instead of
        ''' an UPDATE, and only then does a change of cboType replace the fee.
        ''' </summary>
        Private insertion As Boolean = False
        ''' <summary>
        ''' Set by any edit made by the user; Confirmer and Fermer ask before it is lost, FinSaisie
        ''' clears it.
        ''' </summary>
        Private modifie As Boolean = False
        ''' <summary>
        ''' True while Charger, Nav_Click or Nouvelle fill the controls, so their TextChanged events
        ''' neither mark the session as changed nor, through chkAbsent, empty the absence note.
        ''' </summary>
        Private bNav As Boolean = False
        Friend WithEvents btnPrem, btnAvant, btnApres, btnDern, btnNouv, btnSave, btnPrint, btnHono, btnAbs, btnFact, btnFiche, btnFermer As ToolStripButton
        Friend lblPos As New ToolStripLabel("0/0")
        Friend WithEvents dtpDate As DateTimePicker
        Friend WithEvents rtbNotes As New RichTextBox With {.Dock = DockStyle.Fill}
        Friend WithEvents txtTarif, txtCheque, txtRem, txtInfoPaie, txtHono As TextBox
        Friend WithEvents cboPaie, cboType As ComboBox
        Friend WithEvents chkAbsent As CheckBox
        Private lblAbsent As New Label                     ' hidden, bound to CodeBanque
        Private lblDate As New Label                       ' hidden, bound to DateConsult (the row to update)
        Private lblResume As New Label With {.Dock = DockStyle.Fill}
        Friend lblSolde As New Label With {.Dock = DockStyle.Bottom, .Height = 36}

        ''' <summary>
        ''' Builds the page in code: toolbar, a three-row field panel, the notes box and the
        ''' summary; each field is then bound to a column of the query run by Charger, and the
        ''' numeric fields are registered with TestConsult.
        ''' </summary>
        Friend Sub New(f As Consultations, id As Integer, titre As String)
            frm = f
            PatientID = id
            Text = titre
            btnPrem = Bouton("|<", langue.label(435))
            btnAvant = Bouton("<", langue.label(436))
            btnApres = Bouton(">", langue.label(438))
            btnDern = Bouton(">|", langue.label(439))
            btnNouv = Bouton(langue.label(75), langue.label(75), My.Resources.newfile1)
            btnSave = Bouton(langue.label(86), langue.label(86), My.Resources.save)
            btnPrint = Bouton(langue.label(85), langue.label(400), My.Resources.print)
            btnHono = Bouton("Honoraires", "Honoraires")
            btnAbs = Bouton("Absences", "Absences")
            btnFact = Bouton(langue.label(499), langue.label(499))
            btnFiche = Bouton(langue.label(78), langue.label(78))
            btnFermer = Bouton("", langue.label(128), My.Resources.close)
            lblPos.ToolTipText = langue.label(76)
            Dim ts As New ToolStrip
            ts.Items.AddRange(New ToolStripItem() {btnPrem, btnAvant, lblPos, btnApres, btnDern, New ToolStripSeparator, btnNouv, btnSave,
                                                   New ToolStripSeparator, btnPrint, btnHono, btnAbs, btnFact, btnFiche, btnFermer})

            ' Fields sit at fixed pixel positions on three rows (y 6, 34 and 62) of an 88-pixel
            ' panel; Libelle puts each caption 3 pixels lower to line up with its field.
            Dim pnl As New Panel With {.Dock = DockStyle.Top, .Height = 88}
            Libelle(pnl, langue.label(74), 4, 6)
            dtpDate = Champ(New DateTimePicker With {.Format = DateTimePickerFormat.Short}, pnl, 200, 6, 110)
            Libelle(pnl, langue.label(79), 330, 6)
            txtTarif = Champ(New TextBox, pnl, 440, 6, 60)
            Libelle(pnl, langue.label(81), 502, 6)
            Libelle(pnl, langue.label(80), 530, 6)
            cboPaie = Champ(New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}, pnl, 650, 6, 130)
            Libelle(pnl, langue.label(82), 790, 6)
            txtCheque = Champ(New TextBox With {.MaxLength = 10}, pnl, 880, 6, 100)
            Libelle(pnl, "Honoraires :", 4, 34)
            txtHono = Champ(New TextBox, pnl, 200, 34, 60)
            Libelle(pnl, ClassVelriNix.devise & "   Type :", 262, 34)
            cboType = Champ(New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}, pnl, 330, 34, 190)
            chkAbsent = Champ(New CheckBox With {.Text = "Absent(e)", .AutoSize = True}, pnl, 530, 36, 90)
            Libelle(pnl, langue.label(83), 640, 34)
            ' txtRem stays disabled until chkAbsent is checked; its suggestions come from
            ' frm.ListeAbsence, the same collection object for every tab, so ChargerListeAbsence
            ' refilling it reaches tabs already open.
            txtRem = Champ(New TextBox With {.MaxLength = 200, .Enabled = False, .AutoCompleteMode = AutoCompleteMode.SuggestAppend,
                           .AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource, .AutoCompleteCustomSource = frm.ListeAbsence}, pnl, 790, 34, 250)
            Libelle(pnl, langue.label(84), 4, 62)
            txtInfoPaie = Champ(New TextBox, pnl, 200, 62, 840)
            ' The combos hold labels only; Enregistrer turns the label back into its code with
            ' Cherche.
            Consultations.Remplir(cboPaie, frm.tblTypePaie, "LibelleTypePaie")
            Consultations.Remplir(cboType, frm.tblTherapie, "label_therapie")

            Dim grpNotes As New GroupBox With {.Text = langue.label(77), .Dock = DockStyle.Fill}
            grpNotes.Controls.Add(rtbNotes)
            Dim grpResume As New GroupBox With {.Text = langue.label(72), .Dock = DockStyle.Right, .Width = 330}
            grpResume.Controls.Add(lblResume)
            lblDate.Visible = False
            lblAbsent.Visible = False
            ' WinForms lays out docked controls from the end of the collection, so the toolbar
            ' takes the top edge, the panel goes under it, lblSolde the bottom, grpResume the
            ' right side, and grpNotes, added first, fills what is left.
            Controls.AddRange(New Control() {grpNotes, grpResume, lblSolde, pnl, ts, lblDate, lblAbsent})

            ' The navigator drives the four move buttons and the "n/m" label; each ajoutObjet ties
            ' a control to a column of the DataSet that Charger later hands to RefreshDts.
            nav = New Navigateur(btnPrem, btnAvant, btnApres, btnDern, lblPos)
            ' DateConsult is bound twice: dtpDate may be edited, while lblDate keeps the stored
            ' date so the UPDATE can still find the row after the date was changed.
            nav.ajoutObjet(lblDate, "DateConsult")
            nav.ajoutObjet(dtpDate, "DateConsult")
            nav.ajoutObjet(rtbNotes, "Observations")
            nav.ajoutObjet(txtTarif, "TarifConsult")
            nav.ajoutObjet(cboPaie, "LibelleTypePaie")
            nav.ajoutObjet(txtCheque, "NumCheque")
            ' The checkbox itself is not bound: after each fill or move it is set by hand from
            ' this hidden label, checked when the text is "True".
            nav.ajoutObjet(lblAbsent, "CodeBanque")
            nav.ajoutObjet(txtRem, "RemTarif")
            nav.ajoutObjet(txtInfoPaie, "ProchSceance")
            nav.ajoutObjet(txtHono, "honoraires")
            nav.ajoutObjet(cboType, "label_therapie")
            ' "integer" and "n°cheque" are rule names read by TestConsult; test.test in
            ' Enregistrer applies them and FinSaisie clears them through test.clear.
            test.AjoutTest(txtTarif, "integer")
            test.AjoutTest(txtHono, "integer")
            test.AjoutTest(txtCheque, "n°cheque")
            ' The combos are watched through TextChanged; the date picker and the checkbox have
            ' their own handlers, which also call Seance_Modifiee.
            For Each c As Control In New Control() {rtbNotes, txtTarif, txtCheque, txtRem, txtInfoPaie, txtHono, cboPaie, cboType}
                AddHandler c.TextChanged, AddressOf Seance_Modifiee
            Next
        End Sub

        ''' <summary>
        ''' With texte "" the button shows only its image, as the close button does.
        ''' </summary>
        Private Shared Function Bouton(texte As String, info As String, Optional image As Image = Nothing) As ToolStripButton
            Return New ToolStripButton(texte, image) With {.ToolTipText = info}
        End Function

        ''' <summary>
        ''' Generic so the control comes back with its own type and can be stored directly in a
        ''' typed WithEvents field.
        ''' </summary>
        Private Shared Function Champ(Of T As Control)(c As T, parent As Control, x As Integer, y As Integer, largeur As Integer) As T
            c.Location = New Point(x, y)
            c.Width = largeur
            parent.Controls.Add(c)
            Return c
        End Function

        Private Shared Sub Libelle(parent As Control, texte As String, x As Integer, y As Integer)
            parent.Controls.Add(New Label With {.Text = texte, .AutoSize = True, .Location = New Point(x, y + 3)})
        End Sub

        ''' <summary>Reloads the sessions; quand (a DateConsult) is shown if given, else the newest.</summary>
        Friend Sub Charger(Optional quand As Object = Nothing)
            ' The LEFT JOINs keep sessions whose payment code or approach index has no row in the
            ' lookup tables; the joined LibelleTypePaie and label_therapie give cboPaie and
            ' cboType their text. Because of DESC, position 1 of the navigator is the latest
            ' session. PatientID fills the single "?" parameter.
            Dim dts As DataSet = Requete("SELECT C.*, T.LibelleTypePaie, H.label_therapie FROM (ConsultationNew AS C LEFT JOIN TypePaiement AS T" &
                " ON C.TypePaie = T.TypePaie) LEFT JOIN therapie AS H ON C.typeconsultation = H.idx WHERE C.PatientID=? ORDER BY C.DateConsult DESC", PatientID)
            bNav = True
            nav.RefreshDts(dts)
            ' After a save Charger receives the saved date and the navigator moves to that row;
            ' otherwise it stays on the newest session.
            If quand IsNot Nothing Then nav.Recherche("DateConsult", quand.ToString)
            ' Done while bNav is still True, so the CheckedChanged handler keeps the stored note
            ' and does not mark a change.
            chkAbsent.Checked = (lblAbsent.Text = "True")
            bNav = False
            ' Flags and colours are reset after the fill; Synthese then recomputes the summary and
            ' balance from the database.
            FinSaisie()
            Synthese()
            ' Nouvelle's Confirmer does not ask here because FinSaisie has just cleared modifie.
            If dts.Tables(0).Rows.Count = 0 Then Nouvelle()
        End Sub

        ''' <summary>
        ''' Called after every load, move or save: no pending change, no insertion, save button back
        ''' to black, TestConsult colours and the payment combo's red background removed.
        ''' </summary>
        Private Sub FinSaisie()
            modifie = False
            insertion = False
            btnSave.ForeColor = Color.Black
            test.clear()
            cboPaie.BackColor = Color.White
        End Sub

        Private Sub Seance_Modifiee(sender As Object, e As EventArgs)
            If bNav Then Exit Sub
            modifie = True
            btnSave.ForeColor = Color.Red
        End Sub

        ''' <summary>
        ''' A user unchecking the box empties the absence note; during a fill (bNav) the stored note
        ''' is left as it is.
        ''' </summary>
        Private Sub chkAbsent_CheckedChanged(sender As Object, e As EventArgs) Handles chkAbsent.CheckedChanged
            txtRem.Enabled = chkAbsent.Checked
            If Not chkAbsent.Checked And Not bNav Then txtRem.Text = ""
            Seance_Modifiee(sender, e)
        End Sub

        Private Sub dtpDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpDate.ValueChanged
            Seance_Modifiee(sender, e)
        End Sub

        Private Sub cboType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboType.SelectedIndexChanged
            ' A new session takes the default fee of its type of approach.
            If bNav OrElse Not insertion Then Exit Sub
            ' Cherche gives DBNull when the label is not found or its fee is empty; the fee
            ' already typed then stays.
            Dim hono As Object = Cherche(frm.tblTherapie, "label_therapie", cboType.Text, "honoraires")
            If Not IsDBNull(hono) Then txtHono.Text = hono.ToString
        End Sub

        ''' <summary>Unsaved session: message 35, True to go on without saving.</summary>
        Private Function Confirmer() As Boolean
            ' With no pending change it returns True without asking; otherwise only "Yes" to
            ' message 35 lets the caller go on and lose the edit.
            Return Not modifie OrElse langue.message(35, MsgBoxStyle.YesNo) = MsgBoxResult.Yes
        End Function

        Private Sub Nav_Click(sender As Object, e As EventArgs) Handles btnPrem.Click, btnAvant.Click, btnApres.Click, btnDern.Click
            If Not Confirmer() Then Exit Sub
            bNav = True
            If sender Is btnPrem Then
                nav.premier()
            ElseIf sender Is btnAvant Then
                nav.avant()
            ElseIf sender Is btnApres Then
                nav.apres()
            Else
                nav.dernier()
            End If
            ' After the move the checkbox is rebuilt from the hidden CodeBanque label, still under
            ' bNav.
            chkAbsent.Checked = (lblAbsent.Text = "True")
            bNav = False
            FinSaisie()
        End Sub

        ''' <summary>Blank session dated today, with the patient's type of approach and its fee.</summary>
        Private Sub Nouvelle() Handles btnNouv.Click
            If Not Confirmer() Then Exit Sub
            ' bNav is raised before the fields are emptied so the clearing does not count as an
            ' edit; FinSaisie resets insertion, which is why insertion is set after it.
            bNav = True
            FinSaisie()
            insertion = True
            dtpDate.Value = Date.Today
            rtbNotes.Clear()
            txtTarif.Text = ""
            txtCheque.Text = ""
            chkAbsent.Checked = False
            txtRem.Text = ""
            txtInfoPaie.Text = ""
            cboPaie.SelectedIndex = -1
            ' Lire returns "0" when the patient row is missing; Cherche then falls back to "" for
            ' the type and 0 for the fee unless a therapie row has idx 0.
            Dim idx As String = Lire("SELECT therapie FROM PatientNew WHERE PatientID=?", PatientID)
            cboType.Text = Cherche(frm.tblTherapie, "idx", idx, "label_therapie", "").ToString
            txtHono.Text = Cherche(frm.tblTherapie, "idx", idx, "honoraires", 0).ToString
            ' The position label shows the "new" caption instead of "n/m", since the blank session
            ' has no row yet.
            lblPos.Text = langue.label(75)
            bNav = False
            ' The red button marks the blank session as unsaved, but modifie stays False, so
            ' moving away from an untouched blank session does not ask.
            btnSave.ForeColor = Color.Red
        End Sub

        ''' <summary>
        ''' Saves the session shown: INSERT for a new one, else UPDATE of the row (PatientID, old
        ''' DateConsult). Restricted mode (licence not activated): no back-dated session (message
        ''' 87) and no change to a saved one (message 88).
        ''' </summary>
        Friend Sub Enregistrer() Handles btnSave.Click
            ' test.test colours the wrong fields; the payment combo is checked apart because a
            ' DropDownList with nothing chosen has SelectedIndex -1.
            Dim ok As Boolean = test.test()
            cboPaie.BackColor = Color.White
            If cboPaie.SelectedIndex < 0 Then
                cboPaie.BackColor = Color.Red
                ok = False
            End If
            If Not ok Then
                MsgBox("Vérifiez les champs en couleur.", MsgBoxStyle.Exclamation, langue.label(86))
                Exit Sub
            End If
            ' Only the date part is stored and compared; the time from the picker is dropped.
            Dim jour As Date = dtpDate.Value.Date
            ' When IsPrntInstall is False, a new session dated before today is refused and any
            ' saved session is refused altogether.
            If Not ClassVelriNix.IsPrntInstall Then
                If insertion AndAlso jour < Date.Today Then
                    langue.message(87, MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf Not insertion Then
                    langue.message(88, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
            ' One column list serves both statements: for the UPDATE, Replace turns "a, b, c" into
            ' "a=?, b=?, c" and the appended "=?" finishes the last column.
            Dim colonnes As String = "Observations, ProchSceance, TypePaie, TarifConsult, RemTarif, NumCheque, CodeBanque, honoraires, typeconsultation"
            ' OleDb binds "?" by position, so these values keep the order of colonnes. An empty
            ' notes box is stored as "", the cheque through Val (0 when empty), the absence as
            ' "True"/"False", and the approach falls back to idx 1 when its label is not found.
            Dim valeurs() As Object = {If(rtbNotes.TextLength = 0, "", rtbNotes.Rtf), txtInfoPaie.Text, Cherche(frm.tblTypePaie, "LibelleTypePaie", cboPaie.Text, "TypePaie"),
                CDbl(txtTarif.Text), txtRem.Text, Val(txtCheque.Text), chkAbsent.Checked.ToString, CDbl(txtHono.Text),
                Cherche(frm.tblTherapie, "label_therapie", cboType.Text, "idx", 1)}
            If insertion Then
                ' One session per patient per day: an insert on a date already used is refused,
                ' since the UPDATE finds a session by PatientID and date.
                If ClassVelriNix.StringToInteger(Lire("SELECT count(*) FROM ConsultationNew WHERE PatientID=? AND DateConsult=?", PatientID, jour)) > 0 Then
                    MsgBox("Une séance existe déjà à cette date.", MsgBoxStyle.Exclamation, langue.label(86))
                    Exit Sub
                End If
                ' PatientID and the date come first, then the nine values: eleven placeholders in
                ' all.
                ok = Executer("INSERT INTO ConsultationNew (PatientID, DateConsult, " & colonnes & ") VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                              New Object() {PatientID, jour}.Concat(valeurs).ToArray)
            Else
                ' Parameters: the new date, the nine values, then PatientID and the stored date
                ' from lblDate for the WHERE; a session moved to another day is found by its old
                ' day and given the new one.
                ok = Executer("UPDATE ConsultationNew SET DateConsult=?, " & colonnes.Replace(", ", "=?, ") & "=? WHERE PatientID=? AND DateConsult=?",
                              New Object() {jour}.Concat(valeurs).Concat(New Object() {PatientID, CDate(lblDate.Text).Date}).ToArray)
            End If
            ' Executer has already logged the error; the form keeps what was typed.
            If Not ok Then
                MsgBox("La consultation n'a pas été enregistrée.", MsgBoxStyle.Critical, langue.label(86))
                Exit Sub
            End If
            ' Refreshes the last-consultation dictionary that feeds the Derniere column of the
            ' patient list.
            Dictionnaires.iLoad_LastConsult()
            ' Reloading on the saved date shows the session as stored, resets the flags and
            ' recomputes the balance.
            Charger(jour)
        End Sub

        ''' <summary>Summary of the patient (label 72) and payment figures (labels 183-191, SQL.balance).</summary>
        Private Sub Synthese()
            lblResume.Text = frm.ResumePatient(PatientID)
            ' With no session the two "nothing yet" labels are shown and the sum queries are
            ' skipped.
            Dim n As Integer = ClassVelriNix.StringToInteger(Lire("SELECT count(*) FROM ConsultationNew WHERE PatientID=?", PatientID))
            If n = 0 Then
                lblSolde.Text = langue.label(184) & vbCrLf & langue.label(191)
                Exit Sub
            End If
            ' A sum over no row is NULL, read as empty text; Nombre turns it into 0.
            Dim cumul As Double = Nombre(Lire("SELECT sum(TarifConsult) FROM ConsultationNew WHERE PatientID=?", PatientID))
            ' Only sessions paid with code "ES" are counted here; the text below names their part
            ' of the total.
            Dim especes As Double = Nombre(Lire("SELECT sum(TarifConsult) FROM ConsultationNew WHERE PatientID=? AND TypePaie=?", PatientID, "ES"))
            ' Sessions paid below their fee; an aggregate query returns one row even when none
            ' match, with a count of 0.
            Dim impayes As DataTable = Requete("SELECT count(*), sum(honoraires-TarifConsult) FROM ConsultationNew WHERE PatientID=? AND TarifConsult<honoraires", PatientID).Tables(0)
            Dim nImpayes As Double = If(impayes.Rows.Count = 0, 0, Nombre(impayes.Rows(0)(0).ToString))
            ' With cumul 120 and especes 0 the text is label 183, "120 ", the currency and label
            ' 186; with especes 40, label 185, "40" and label 187 replace label 186.
            Dim texte As String = langue.label(183) & cumul & " " & ClassVelriNix.devise & If(especes = 0, langue.label(186), langue.label(185) & especes & langue.label(187))
            If nImpayes = 0 Then
                texte &= vbCrLf & langue.label(188)
            Else
                texte &= vbCrLf & langue.label(73) & " : " & nImpayes & langue.label(189) & langue.label(190) & Nombre(impayes.Rows(0)(1).ToString) & " " & ClassVelriNix.devise
            End If
            lblSolde.Text = texte & "   |   Solde : " & SQL.balance(PatientID) & " " & ClassVelriNix.devise
        End Sub

        Private Sub rtbNotes_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles rtbNotes.MouseDoubleClick
            ' The editor opens on this notes box, titled with label 77 and the tab's text, with
            ' the patient's id and questionnaire login.
            Global.VelriNix.Forms.NewForm(langue.label(77) & " - " & Text, rtbNotes, PatientID, frm.IdQuestionnaire(PatientID))
        End Sub

        ''' <summary>
        ''' Synthese runs after every door, including honoraires and absences, which are shown
        ''' modeless and return before their window closes.
        ''' </summary>
        Private Sub Portes_Click(sender As Object, e As EventArgs) Handles btnPrint.Click, btnHono.Click, btnAbs.Click, btnFact.Click, btnFiche.Click
            If sender Is btnPrint Then frm.Imprimer(PatientID)
            If sender Is btnHono Then frm.OuvrirHonoraires(PatientID)
            If sender Is btnAbs Then frm.OuvrirAbsences(PatientID)
            If sender Is btnFact Then frm.Facturer(PatientID)
            If sender Is btnFiche Then
                ' The card is loaded first, then the main tab control switches to the card page.
                frm.ChangePatientCourant(PatientID)
                frm.TabControl1.SelectedTab = frm.TabPageDetail
            End If
            Synthese()
        End Sub

        ''' <summary>Closes the tab (Ctrl+W, label 128). fin: the window is closing, "No" to message 32 saves.</summary>
        Private Sub btnFermer_Click(sender As Object, e As EventArgs) Handles btnFermer.Click
            Fermer()
        End Sub

        ''' <summary>
        ''' fin is True only from the window's closing: the close cannot be cancelled and a pending
        ''' edit is saved on "No" to message 32; otherwise Confirmer may stop the close.
        ''' </summary>
        Friend Sub Fermer(Optional fin As Boolean = False)
            If fin Then
                If modifie AndAlso langue.message(32, MsgBoxStyle.YesNo) = MsgBoxResult.No Then Enregistrer()
            ElseIf Not Confirmer() Then
                Exit Sub
            End If
            ' Mono throws when the selected last tab is removed: select another one first.
            If frm.TabControl1.SelectedTab Is Me Then frm.TabControl1.SelectedIndex = 0
            frm.TabControl1.TabPages.Remove(Me)
            ' The page is removed, then disposed with its controls.
            Dispose()
        End Sub
    End Class

    ''' <summary>Summary of a patient for the consultation tab (labels 72, 193-197, 482-496).</summary>
    Friend Function ResumePatient(id As Integer) As String
        Dim t As DataTable = Requete("SELECT * FROM PatientNew WHERE PatientID=?", id).Tables(0)
        If t.Rows.Count = 0 Then Return ""
        Dim r As DataRow = t.Rows(0)
        ' The age comes from calcul_age, or "?" when DateNaiss is not a date.
        Dim s As String = r("Nom") & " " & r("Prenom") & ", " & If(IsDate(r("DateNaiss")), ClassVelriNix.calcul_age(r("DateNaiss")).ToString, "?")
        ' With no mobile number " ans. " and label 486 are appended; otherwise label 492 and the
        ' number.
        s &= If(r("TelPort").ToString = "", " ans. " & langue.label(486), langue.label(492) & r("TelPort").ToString)
        If r("TelFixe").ToString <> "" Then s &= langue.label(491) & r("TelFixe").ToString
        ' EstVrai reads the Actif value whether it comes as "True", 1 or -1.
        s &= vbCrLf & If(EstVrai(r("Actif")), langue.label(487), langue.label(488))
        If IsDate(r("DatePremConsult")) Then s &= vbCrLf & langue.label(196) & " " & CDate(r("DatePremConsult")).ToShortDateString
        s &= vbCrLf & langue.label(197) & " " & Lire("SELECT count(*) FROM ConsultationNew WHERE PatientID=?", id)
        s &= vbCrLf & vbCrLf & langue.label(193) & " " & r("MotifConsult").ToString
        s &= vbCrLf & langue.label(194) & " " & TexteDiag(r("MainDiag").ToString, r("SubDiag").ToString, r("personnalite").ToString)
        Dim parents As String = ""
        ' Each entry is "label|column prefix"; the prefix plus name, age and phone gives the
        ' columns read, so "493|V3_dad" reads V3_dadname, V3_dadage and V3_dadphone under label
        ' 493. A person is listed only when the name is filled.
        For Each x As String In {"493|V3_dad", "494|V3_mom", "495|V3_tuteur"}
            Dim p() As String = x.Split("|"c)
            If r(p(1) & "name").ToString <> "" Then parents &= vbCrLf & langue.label(CInt(p(0))) & " " & r(p(1) & "name").ToString & ", " &
                r(p(1) & "age").ToString & langue.label(492) & r(p(1) & "phone").ToString
        Next
        If r("V3_parentadress").ToString <> "" Then parents &= vbCrLf & langue.label(496) & r("V3_parentadress").ToString
        ' When no parent or address is filled, label 489 follows after a blank line.
        Return s & vbCrLf & If(parents = "", vbCrLf & langue.label(489), parents)
    End Function

#End Region

#Region "Accès aux données (requêtes paramétrées)"

    ''' <summary>Runs a SELECT with "?" parameters, like SQL.connex; always returns one table.</summary>
    Friend Shared Function Requete(ByVal requeteSQL As String, ParamArray valeurs() As Object) As DataSet
        ' Each call opens and closes its own connection; an error is logged and not thrown, so the
        ' caller gets an empty table instead of an exception.
        Dim dts As New DataSet
        Dim cnx As New OleDbConnection
        Try
            cnx.ConnectionString = SQL.STRING_CONNEXION
            cnx.Open()
            Dim adp As New OleDbDataAdapter(Commande(requeteSQL, cnx, valeurs))
            ' The table is named "velrinix"; callers only use Tables(0).
            adp.Fill(dts, "velrinix")
        Catch ex As Exception
            ClassVelriNix.log("Erreur de requete :" & requeteSQL & vbCrLf & ex.Message)
        Finally
            cnx.Close()
        End Try
        ' After a failure no table was filled; adding an empty one keeps Tables(0) valid for every
        ' caller.
        If dts.Tables.Count = 0 Then dts.Tables.Add("velrinix")
        Return dts
    End Function

    ''' <summary>Runs an INSERT/UPDATE/DELETE with "?" parameters, like SQL.connex_Action.</summary>
    Friend Shared Function Executer(ByVal requeteSQL As String, ParamArray valeurs() As Object) As Boolean
        ' True only when the statement ran without exception; the caller shows its own message on
        ' False, the error text going to the log.
        Dim cnx As New OleDbConnection
        Try
            cnx.ConnectionString = SQL.STRING_CONNEXION
            cnx.Open()
            Commande(requeteSQL, cnx, valeurs).ExecuteNonQuery()
            Return True
        Catch ex As Exception
            ClassVelriNix.log("[UPDATE SQL] Erreur Requete :" & requeteSQL & vbCrLf & ex.Message)
            Return False
        Finally
            cnx.Close()
        End Try
    End Function

    ''' <summary>
    ''' OleDb ignores parameter names and binds by position, so each "?" takes the next value in
    ''' order; Nothing is sent as DBNull.
    ''' </summary>
    Private Shared Function Commande(requeteSQL As String, cnx As OleDbConnection, valeurs() As Object) As OleDbCommand
        Dim cmd As New OleDbCommand(requeteSQL, cnx)
        For Each v As Object In valeurs
            cmd.Parameters.AddWithValue("?", If(v, DBNull.Value))
        Next
        Return cmd
    End Function

    ''' <summary>First value of a parameterised SELECT, as text ("0" when there is none), like SQL.read.</summary>
    Friend Shared Function Lire(ByVal requeteSQL As String, ParamArray valeurs() As Object) As String
        Dim t As DataTable = Requete(requeteSQL, valeurs).Tables(0)
        ' "0" suits the count queries, and also stands for "not found" when the column read is
        ' text, as in Nouvelle.
        If t.Rows.Count = 0 OrElse t.Columns.Count = 0 Then Return "0"
        Return t.Rows(0)(0).ToString
    End Function

    ''' <summary>Value of column retour in the first row whose column colonne shows valeur (label → code).</summary>
    Friend Shared Function Cherche(dt As DataTable, colonne As String, valeur As Object, retour As String, Optional defaut As Object = Nothing) As Object
        ' A missing table or column falls straight to the default; values are compared as text, so
        ' the code 3 and the string "3" match.
        If dt IsNot Nothing AndAlso dt.Columns.Contains(colonne) AndAlso dt.Columns.Contains(retour) Then
            For Each r As DataRow In dt.Rows
                ' A matching row whose result is NULL is skipped and the search goes on to later
                ' rows.
                If r(colonne).ToString = valeur.ToString AndAlso Not IsDBNull(r(retour)) Then Return r(retour)
            Next
        End If
        ' Without a default the result is DBNull.Value, which a parameter stores as NULL.
        Return If(defaut, DBNull.Value)
    End Function

    ''' <summary>
    ''' Empty or non-numeric text, such as a NULL sum, counts as 0.
    ''' </summary>
    Friend Shared Function Nombre(texte As String) As Double
        Return If(IsNumeric(texte), CDbl(texte), 0)
    End Function

#End Region

End Class
