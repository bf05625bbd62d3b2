Imports System.Data.OleDb

''' <summary>
''' Main working window, MDI child of frmMain (shown by frmMain.Init on its default instance):
''' patient list, patient card with its clinical file, one consultation tab per patient
''' (Consultations.Onglets.vb) and the doors to the other screens. Closing it re-encrypts the practice
''' file (fichier.CryptFile), so only the .vcb remains on disk.
''' </summary>
Public Class Consultations

    ''' <summary>
    ''' " and ..." fragment appended to "WHERE 1" of the patient list. Search hands its own over
    ''' before calling affiche_resultats; the three display filters use FILTRES.
    ''' </summary>
    Public requete_gridview_where As String = " and PatientNew.Actif=true"
    ''' <summary>
    ''' True for a new card until it is saved; ConfirmerFiche and the closing check it along with
    ''' MajPatient.modifié.
    ''' </summary>
    Public DetailModifié As Boolean = False
    ''' <summary>
    ''' Tied to the save button; its mode ("insert" or "update") and modifié decide whether and how
    ''' Save_Modif writes.
    ''' </summary>
    Public MajPatient As ObjMaj
    ''' <summary>
    ''' Moves over all the cards loaded by ChargerFiches, whatever filter the list shows.
    ''' </summary>
    Private navPatient As Navigateur
    Private bNav As Boolean = False                 ' True while the code, not the user, fills the controls
    Private bCharge As Boolean = False              ' True once the file has been loaded by this window
    Private idPrecedent As Integer                  ' card shown before "new card", back on "cancel"
    Private champs As New List(Of KeyValuePair(Of String, Control))  ' PatientNew column saved from each control
    Private textesAffiches As New Dictionary(Of RichTextBox, String)   ' clinical texts as shown (tit_editeur may change them)
    ''' <summary>
    ''' Loaded by ChargerCombos; Save_Modif and the consultation tabs use them to turn a combo label
    ''' into its code or fee.
    ''' </summary>
    Friend tblOrigines, tblTherapie, tblDiagnostic, tblTypePaie As DataTable
    ''' <summary>
    ''' A single collection object, given to every tab's txtRem, so refilling it reaches tabs
    ''' already open.
    ''' </summary>
    Friend ListeAbsence As New AutoCompleteStringCollection
    Friend Const NOM_LISTE_ABSENCE As String = "saisie_absence"
    ''' <summary>
    ''' Index 0 active, 1 closed, 2 all; affiche_resultats finds the index back by matching the
    ''' text, so a fragment from Search gives -1.
    ''' </summary>
    Private ReadOnly FILTRES() As String = {" and PatientNew.Actif=true", " and PatientNew.Actif=false", ""}
    ''' <summary>
    ''' The LEFT JOINs keep patients whose origin, approach or diagnostic has no row in its table.
    ''' </summary>
    Private Const FROM_PATIENT As String = " FROM ((PatientNew LEFT JOIN Origines ON PatientNew.CodeOrigine = Origines.CodeOrigine)" &
        " LEFT JOIN therapie ON PatientNew.therapie = therapie.idx) LEFT JOIN diagnostic ON PatientNew.mydiag = diagnostic.idx"

#Region "Chargement"

    Private Sub Consultations_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        ' First step: every Requete, Executer and Lire reads SQL.STRING_CONNEXION.
        SQL.STRING_CONNEXION = ClassVelriNix.GetStringConnexion()
        displaylabel()
        lblStatut.Text = langue.label(480)
        ClassVelriNix.MaskTel = settings.isTrue("dgv_masktel")
        ' The DSM and last-consultation dictionaries are loaded before affiche_resultats fills the
        ' AxeI, AxeII and Derniere columns.
        DSM.loadDSM_Dic()
        Dictionnaires.iLoad_LastConsult()
        Dictionnaires.Load_LabelTherapie()
        AutoComplete.Saisie_Intelligente_search()
        AutoComplete.Saisie_Intelligente_NewPatient()
        keyword_ProgressBar.Visible = True
        AutoComplete.getAutoComplete()
        keyword_ProgressBar.Visible = False
        txtKeyword.AutoCompleteCustomSource = AutoComplete.SI_KeyWords
        txtKeyword.TextBox.Width = 200
        txtNom.AutoCompleteCustomSource = AutoComplete.SI_nom
        txtPrenom.AutoCompleteCustomSource = AutoComplete.SI_prenom
        txtVille.AutoCompleteCustomSource = AutoComplete.SI_ville
        ' The absence list and lookup tables are ready before any consultation tab can be opened,
        ' since the tabs read both.
        ChargerListeAbsence()
        ChargerCombos()

        ' MajPatient and navPatient are created before Lier, which registers each control with
        ' both.
        MajPatient = New ObjMaj(btnEnregistrerFiche)
        navPatient = New Navigateur(btnPrem, btnAvant, btnApres, btnDern, lblPosition)
        ' The five labels and the three combos are bound but not saved as such: PatientID is the
        ' key, Actif is set on insert or through mnuActif, the diagnostic keys are written through
        ' CleDiag, and the combos are replaced by their codes in Save_Modif.
        Lier(LblSaveID, "PatientID", "", False)
        Lier(lblActif, "Actif", "True", False)
        Lier(lblMainDiag, "MainDiag", "NS", False)
        Lier(lblSubDiag, "SubDiag", "NS", False)
        Lier(lblPersonnalite, "personnalite", "NS", False)
        Lier(txtNom, "Nom")
        Lier(txtPrenom, "Prenom")
        ' For a new card both date pickers default to today.
        Lier(dtpDateNaiss, "DateNaiss", Date.Today.ToString)
        Lier(cboSexe, "Sexe")
        Lier(TxtTelPort, "TelPort")
        Lier(txtTelFixe, "TelFixe")
        Lier(txtEMail, "eMail")
        Lier(txtAdresse1, "Adresse1")
        Lier(txtAdresse2, "Adresse2")
        Lier(mtxtCodePost, "CodePost")
        Lier(txtVille, "Ville")
        Lier(dtpDatePremConsult, "DatePremConsult", Date.Today.ToString)
        Lier(cboCodeOrigine, "LibelleOrigine", "", False)
        Lier(txtNomOrigine, "NomOrigine")
        Lier(cbo_therapie, "label_therapie", "", False)
        Lier(cbo_mydiag, "label_mydiag", "", False)
        Lier(txtMotifConsult, "MotifConsult")
        Lier(txtKeywords, "V3_notes")
        ConstruireDossierClinique()

        ' The cards are loaded before the list, because affiche_resultats ends by selecting the
        ' row of IdCourant, read from the card the navigator shows.
        ChargerFiches()
        affiche_resultats()
        Favoris.MakeDropDownItem(mnuFavoris)
        mnuQuestionnaire.Visible = settings.isTrue("dgv_pratiques")
        If ClassVelriNix.IsPrntInstall Then
            lblMode.Text = langue.label(139) & ClassVelriNix.Version
            If velrinix.getDayRemain() >= 0 Then lblMode.Text &= " - " & langue.label(137) & velrinix.getDayRemain()
        Else
            lblMode.Text = langue.label(136)
        End If
        ' Set last: affiche_resultats shows its file-active advice only while it is False, and the
        ' closing does nothing when the load did not finish.
        bCharge = True
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Public so the window's captions can be set again from langue.label.
    ''' </summary>
    Public Sub displaylabel()
        TabPageListe.Text = langue.label(43)
        TabPageDetail.Text = langue.label(44)
        ToolStripMain.Text = langue.label(126)
        btnNouveauPatient.Text = langue.label(143)
        btnNouveauPatient.ToolTipText = langue.label(127)
        btnRapport.Text = langue.label(131)
        btnFermerOnglet.ToolTipText = langue.label(128)
        ddDossier.Text = langue.label(501)
        mnuConsultations.Text = langue.label(66)
        cmsConsultations.Text = langue.label(66)
        btnConsultFiche.Text = langue.label(66)
        mnuFiche.Text = langue.label(78)
        cmsFiche.Text = langue.label(78)
        mnuFacture.Text = langue.label(499)
        mnuImprimer.Text = langue.label(400)
        mnuImprimer.ToolTipText = langue.label(445)
        mnuQuestionnaire.Text = langue.label(514)
        mnuPJ.Text = langue.label(154)
        cmsPJ.Text = langue.label(154)
        mnuPJ.ToolTipText = langue.label(56)
        mnuJoindre.Text = langue.label(144)
        mnuNettoyer.Text = langue.label(502)
        mnuSynchroOutlook.Text = langue.label(129)
        mnuSupprOutlook.Text = langue.label(130)
        ddAffichage.Text = langue.label(132)
        mnuActifs.Text = langue.label(133)
        mnuTermines.Text = langue.label(134)
        mnuTous.Text = langue.label(135)
        lblMotCle.Text = langue.label(45)
        btnChercher.Text = langue.label(46)
        btnPrem.ToolTipText = langue.label(435)
        btnAvant.ToolTipText = langue.label(436)
        lblPosition.ToolTipText = langue.label(437)
        btnApres.ToolTipText = langue.label(438)
        btnDern.ToolTipText = langue.label(439)
        btnNouvelleFiche.Text = langue.label(446)
        btnAnnulerFiche.Text = langue.label(71)
        btnAnnulerFiche.ToolTipText = langue.label(447)
        btnEnregistrerFiche.Text = langue.label(70)
        btnDSM.Text = langue.label(57)
        GroupBoxIdentite.Text = langue.label(47)
        lblNom.Text = langue.label(48)
        lblPrenom.Text = langue.label(49)
        lblNaiss.Text = langue.label(50)
        lblSexe.Text = langue.label(51)
        lblTel.Text = langue.label(52)
        lblAdresse.Text = langue.label(53)
        lblCP.Text = langue.label(54)
        lblVille.Text = langue.label(55)
        GroupBoxConsult.Text = langue.label(62)
        lblOrigine.Text = langue.label(65)
        lblNomOrigine.Text = langue.label(434)
        lblMotif.Text = langue.label(410)
        lblMotsCles.Text = langue.label(412)
        GroupBoxDiag.Text = langue.label(57)
    End Sub

    ''' <summary>
    ''' Registers a control with the card's navigator (column shown) and with MajPatient (value
    ''' written back by RAZ for a new card). sauver adds it to the columns written by Save_Modif.
    ''' </summary>
    Private Sub Lier(c As Control, colonne As String, Optional defaut As String = "", Optional sauver As Boolean = True)
        ' The navigator fills the control from the column; MajPatient writes the default back when
        ' a new card is started.
        navPatient.ajoutObjet(c, colonne)
        MajPatient.ajoutObjet(c, defaut)
        If sauver Then champs.Add(New KeyValuePair(Of String, Control)(colonne, c))
        ' Date pickers report changes through ValueChanged; labels are filled only by code, so
        ' they get no handler.
        If TypeOf c Is DateTimePicker Then
            AddHandler CType(c, DateTimePicker).ValueChanged, AddressOf Fiche_Modifiee
        ElseIf Not TypeOf c Is Label Then
            AddHandler c.TextChanged, AddressOf Fiche_Modifiee
        End If
    End Sub

    ''' <summary>
    ''' Clinical file: one tab per part (labels 426-429, 411). The texts are read-only and edited
    ''' in tit_editeur by double-click (labels 68-69); the editor hands them back via Save_Modif.
    ''' </summary>
    Private Sub ConstruireDossierClinique()
        ' Each entry is "tab label|column|caption"; a numeric caption is a label number, other
        ' text is shown as it is. All "428" entries share one tab laid out with group boxes, each
        ' other entry fills its own tab.
        Dim defs() As String = {"426|Anamnese|68", "427|EtudeCas|69", "428|V3_traitement|421", "428|V3_antecedent|422",
            "428|V3_medical|423", "428|V3_antepsy|424", "428|V5_trigger|Eléments déclencheurs initiaux invoqués :",
            "428|V5_maintien|Facteurs de maintien :", "428|V5_structure|Eléments structurels :", "429|V3_bilan|425"}
        Dim pages As New Dictionary(Of String, Control)
        For Each d As String In defs
            Dim t() As String = d.Split("|"c)
            ' The first entry of a tab number creates the tab; for 428 the dictionary entry
            ' becomes the flow panel, so later boxes are added to it.
            If Not pages.ContainsKey(t(0)) Then
                Dim tp As New TabPage(langue.label(CInt(t(0))))
                TabControlClinique.TabPages.Add(tp)
                pages(t(0)) = tp
                If t(0) = "428" Then
                    pages(t(0)) = New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
                    tp.Controls.Add(pages(t(0)))
                End If
            End If
            Dim texte As String = If(IsNumeric(t(2)), langue.label(CInt(t(2))), t(2))
            Dim rtb As New RichTextBox With {.ReadOnly = True, .BackColor = Color.White, .Dock = DockStyle.Fill}
            ' The Tag gives the editor's title: the box caption for the 428 entries, the tab label
            ' for the others.
            rtb.Tag = If(t(0) = "428", texte, langue.label(CInt(t(0))))
            If t(0) = "428" Then
                Dim g As New GroupBox With {.Text = texte, .Size = New Size(370, 130)}
                g.Controls.Add(rtb)
                pages(t(0)).Controls.Add(g)
            Else
                pages(t(0)).Controls.Add(rtb)
            End If
            ToolTip1.SetToolTip(rtb, texte)
            AddHandler rtb.MouseDoubleClick, AddressOf Clinique_DoubleClick
            ' Registered with sauver True, so Save_Modif writes every clinical text and FinEdition
            ' takes a snapshot of each.
            Lier(rtb, t(1))
        Next

        ' Parents / tuteur (labels 411, 417-419, 430-432, 495)
        Dim tpP As New TabPage(langue.label(411))
        TabControlClinique.TabPages.Add(tpP)
        Dim y As Integer = 10
        ' x of the header columns: 90 for the name, 350 for the age, 410 for the phone; index 0 is
        ' not used for headers.
        Dim colX() As Integer = {0, 90, 350, 410}
        ' "0|430|431|432" is the header row; each other entry is "label|column prefix", and its
        ' fields take the prefix plus name, age and phone, with 100, 3 and 15 characters at most.
        For Each x As String In {"0|430|431|432", "417|V3_dad", "418|V3_mom", "495|V3_tuteur"}
            Dim t() As String = x.Split("|"c)
            If t(0) = "0" Then
                For i As Integer = 1 To 3
                    tpP.Controls.Add(New Label With {.Text = langue.label(CInt(t(i))), .AutoSize = True, .Location = New Point(colX(i), y)})
                Next
            Else
                tpP.Controls.Add(New Label With {.Text = langue.label(CInt(t(0))), .AutoSize = True, .Location = New Point(8, y + 3)})
                Lier(Zone(tpP, 90, y, 250, 100), t(1) & "name")
                Lier(Zone(tpP, 350, y, 50, 3), t(1) & "age")
                Lier(Zone(tpP, 410, y, 120, 15), t(1) & "phone")
            End If
            ' 26 pixels per row; the address row comes after the last person.
            y += 26
        Next
        tpP.Controls.Add(New Label With {.Text = langue.label(419), .AutoSize = True, .Location = New Point(8, y + 3)})
        Lier(Zone(tpP, 90, y, 440, 200), "V3_parentadress")
    End Sub

    Private Function Zone(parent As Control, x As Integer, y As Integer, largeur As Integer, longueur As Integer) As TextBox
        Dim t As New TextBox With {.Location = New Point(x, y), .Width = largeur, .MaxLength = longueur}
        parent.Controls.Add(t)
        Return t
    End Function

    ''' <summary>
    ''' Run at load and after a list editor; tblTherapie keeps all columns because the tabs read its
    ''' honoraires column.
    ''' </summary>
    Private Sub ChargerCombos()
        tblOrigines = Requete("SELECT CodeOrigine, LibelleOrigine FROM Origines ORDER BY LibelleOrigine").Tables(0)
        tblTherapie = Requete("SELECT * FROM therapie ORDER BY label_therapie").Tables(0)
        tblDiagnostic = Requete("SELECT idx, label_mydiag FROM diagnostic ORDER BY label_mydiag").Tables(0)
        tblTypePaie = Requete("SELECT TypePaie, LibelleTypePaie FROM TypePaiement ORDER BY LibelleTypePaie").Tables(0)
        Remplir(cboCodeOrigine, tblOrigines, "LibelleOrigine")
        Remplir(cbo_therapie, tblTherapie, "label_therapie")
        Remplir(cbo_mydiag, tblDiagnostic, "label_mydiag")
    End Sub

    ''' <summary>
    ''' Shared so the tabs fill their combos the same way: labels only, empty ones skipped. A table
    ''' without the column, such as the empty one Requete returns after an error, leaves the combo
    ''' empty.
    ''' </summary>
    Friend Shared Sub Remplir(cbo As ComboBox, dt As DataTable, colonne As String)
        cbo.Items.Clear()
        If Not dt.Columns.Contains(colonne) Then Exit Sub
        For Each r As DataRow In dt.Rows
            If r(colonne).ToString <> "" Then cbo.Items.Add(r(colonne).ToString)
        Next
    End Sub

    ''' <summary>Absence-note list kept by AutocompleteSource in the comment of setting NOM_LISTE_ABSENCE.</summary>
    Private Sub ChargerListeAbsence()
        ' Cleared first so each reload replaces the list instead of adding to it.
        ListeAbsence.Clear()
        ' The list is stored as ";"-separated text; empty pieces, as from a trailing ";", are
        ' skipped.
        For Each s As String In Split(settings.GetCommentaire_settings(NOM_LISTE_ABSENCE), ";")
            If s <> "" Then ListeAbsence.Add(s)
        Next
    End Sub

#End Region

#Region "Liste des patients"

    ''' <summary>
    ''' Fills the patient list from requete_gridview_where and the keyword box; the columns shown
    ''' follow the dgv_* settings; the status strip gives the selection count.
    ''' </summary>
    Public Sub affiche_resultats()
        Cursor = Cursors.WaitCursor
        ' -1 when the fragment came from Search; that case sorts by name and gets the generic
        ' status text.
        Dim filtre As Integer = Array.IndexOf(FILTRES, requete_gridview_where)
        Dim prm As New List(Of Object)
        ' "WHERE 1" lets every fragment start with " and"; the "all" filter is "" and adds
        ' nothing.
        Dim clause As String = " WHERE 1" & requete_gridview_where
        Dim mot As String = txtKeyword.Text.Trim
        If mot <> "" Then
            ' The keyword goes in as parameters, one per "?": "ab" becomes "%ab%" three times,
            ' matched against notes, name and first name.
            clause &= " and (PatientNew.V3_notes LIKE ? OR PatientNew.Nom LIKE ? OR PatientNew.Prenom LIKE ?)"
            For i As Integer = 1 To 3
                prm.Add("%" & mot & "%")
            Next
        End If
        ' The active list is sorted by PatientID, the others by name and first name.
        Dim dt As DataTable = Requete("SELECT PatientNew.PatientID, PatientNew.Actif, PatientNew.Nom, PatientNew.Prenom, PatientNew.DateNaiss, PatientNew.TelPort," &
            " PatientNew.CodePost, PatientNew.NomOrigine, Origines.LibelleOrigine, therapie.label_therapie, diagnostic.label_mydiag, PatientNew.MainDiag," &
            " PatientNew.personnalite, PatientNew.DatePremConsult" & FROM_PATIENT & clause &
            If(filtre = 0, " ORDER BY PatientNew.PatientID", " ORDER BY PatientNew.Nom, PatientNew.Prenom"), prm.ToArray).Tables(0)
        ' Computed columns are added to the table after the query and filled row by row below.
        dt.Columns.Add("Age", GetType(Integer))
        dt.Columns.Add("Derniere")
        dt.Columns.Add("AxeI")
        dt.Columns.Add("AxeII")
        For Each r As DataRow In dt.Rows
            Dim der As String = ""
            If IsDate(r("DateNaiss")) Then r("Age") = ClassVelriNix.calcul_age(r("DateNaiss"))
            ' Lastconsult is keyed by PatientID as text; only a value that is a date is shown.
            If Dictionnaires.Lastconsult.TryGetValue(r("PatientID").ToString, der) AndAlso IsDate(der) Then r("Derniere") = CDate(der).ToShortDateString
            r("AxeI") = DSM.Desease(r("MainDiag").ToString)
            r("AxeII") = DSM.Desease(r("personnalite").ToString)
            ' Masking changes only the table shown, not the database.
            If ClassVelriNix.MaskTel Then r("TelPort") = ClassVelriNix.telephone_mask(r("TelPort").ToString)
        Next

        ' Rebinding raises SelectionChanged; bNav keeps it from changing the card.
        bNav = True
        dgvPatients.DataSource = dt
        ' Each entry is "column|header|setting": a numeric header is a label number, other text is
        ' used as it is. An empty header hides the column (PatientID, MainDiag and personnalite
        ' are kept for the code), and a column with a setting shows only when that setting is
        ' true.
        Dim cols() As String = {"PatientID|", "Actif|163", "Nom|157", "Prenom|158", "DateNaiss|159", "Age|162|dgv_age", "TelPort|160",
            "CodePost|161|dgv_zip", "NomOrigine|434|dgv_correspondant", "LibelleOrigine|433|dgv_origine", "label_therapie|Approche|dgv_approche",
            "label_mydiag|Diagnostic|dgv_diagnostic", "AxeI|164|dgv_dsm", "AxeII|165|dgv_dsm", "DatePremConsult|166|dgv_firstconsult",
            "Derniere|Dernière consultation|dgv_lastconsult", "MainDiag|", "personnalite|"}
        For i As Integer = 0 To cols.Length - 1
            Dim t() As String = cols(i).Split("|"c)
            If dgvPatients.Columns.Contains(t(0)) Then
                With dgvPatients.Columns(t(0))
                    ' DisplayIndex follows the array order, whatever the order of the SELECT.
                    .DisplayIndex = i
                    .HeaderText = If(IsNumeric(t(1)), langue.label(CInt(t(1))), t(1))
                    .Visible = t(1) <> "" AndAlso (t.Length < 3 OrElse settings.isTrue(t(2)))
                    ' The columns whose name starts with "Date" use the short date format.
                    If t(0).StartsWith("Date") Then .DefaultCellStyle.Format = "d"
                End With
            End If
        Next
        Favoris.datagridview(dgvPatients)
        bNav = False

        ' total counts every patient whatever the filter; seances counts the sessions of the
        ' patients matching the same clause with the same parameters.
        Dim total As Integer = ClassVelriNix.StringToInteger(Lire("SELECT count(*) FROM PatientNew"))
        Dim seances As String = Lire("SELECT count(*) FROM ConsultationNew WHERE PatientID IN (SELECT PatientNew.PatientID" & FROM_PATIENT & clause & ")", prm.ToArray)
        lblSelection.Text = langue.label(140) & dt.Rows.Count & langue.label(141) & total & langue.label(142) & seances
        Select Case filtre
            Case 0 : lblStatut.Text = langue.label(146) & " " & langue.label(152)
            Case 1 : lblStatut.Text = langue.label(134)
            Case Else : lblStatut.Text = langue.label(150)
        End Select
        ' The keyword and label 151 are appended to the filter text.
        If mot <> "" Then lblStatut.Text &= " (" & mot & langue.label(151)
        Cursor = Cursors.Default
        ' Empty list: label 149 with 153 when the file has no patient, label 145 or 147 for an
        ' empty active or closed list without keyword, and message 113 in every other case.
        If dt.Rows.Count = 0 Then
            If total = 0 Then
                lblStatut.Text = langue.label(149) & " " & langue.label(153)
            ElseIf filtre = 0 And mot = "" Then
                lblStatut.Text = langue.label(145)
            ElseIf filtre = 1 And mot = "" Then
                lblStatut.Text = langue.label(147)
            Else
                langue.message(113, MsgBoxStyle.Information)
            End If
        End If
        ' Over max_fileactive active patients on opening: FA_manuel from 200 ("plusieurs centaines"), else FA_agenda with a remote calendar, else FA_30jours.
        If filtre = 0 And mot = "" And Not bCharge Then
            ' A setting of 0, unset or unreadable as a number, means a limit of 70.
            Dim maxFA As Integer = ClassVelriNix.CastInteger(settings.GetValue_settings("max_fileactive"))
            ' With the limit unset, 150 active patients give FA_agenda when one of the three
            ' calendar syncs is on, else FA_30jours; 250 active patients give FA_manuel.
            If dt.Rows.Count > If(maxFA = 0, 70, maxFA) Then
                explications.sujet(If(dt.Rows.Count >= 200, "FA_manuel", If(My.Settings.SyncOutlook Or My.Settings.SyncDokiliko Or My.Settings.SyncGCal, "FA_agenda", "FA_30jours")))
                explications.Show()
            End If
        End If
        ' The row of the card already shown is selected again after the refill.
        SelectionnerLigne(IdCourant())
    End Sub

    ''' <summary>Selects the row of the card shown; a card out of the list stays shown, unselected.</summary>
    Private Sub SelectionnerLigne(id As Integer)
        If dgvPatients.Rows.Count = 0 Then Exit Sub
        ' With no card (id 0) the first row is the default; otherwise only a row whose first cell
        ' equals the id.
        Dim ligne As DataGridViewRow = If(id = 0, dgvPatients.Rows(0), Nothing)
        For Each r As DataGridViewRow In dgvPatients.Rows
            If r.Cells(0).Value.ToString = id.ToString Then ligne = r
        Next
        ' An exception while setting CurrentCell is ignored; Nothing leaves no row selected.
        Try
            dgvPatients.CurrentCell = If(ligne Is Nothing, Nothing, ligne.Cells("Nom"))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The search button also ends here: none of the three assignments apply and the current filter
    ''' runs again with the keyword; the list page is brought forward first.
    ''' </summary>
    Private Sub Filtre_Click(sender As Object, e As EventArgs) Handles mnuActifs.Click, mnuTermines.Click, mnuTous.Click, btnChercher.Click
        If sender Is mnuActifs Then requete_gridview_where = FILTRES(0)
        If sender Is mnuTermines Then requete_gridview_where = FILTRES(1)
        If sender Is mnuTous Then requete_gridview_where = FILTRES(2)
        TabControl1.SelectedIndex = 0
        affiche_resultats()
    End Sub

    Private Sub txtKeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKeyword.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress keeps the Enter key from reaching the box.
            e.SuppressKeyPress = True
            affiche_resultats()
        End If
    End Sub

    Private Sub dgvPatients_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPatients.SelectionChanged
        If bNav OrElse dgvPatients.CurrentRow Is Nothing Then Exit Sub
        ' The first cell holds PatientID, hidden by affiche_resultats.
        Dim id As Integer = dgvPatients.CurrentRow.Cells(0).Value
        ' Clicking the same patient during a new card still goes through ChangePatientCourant,
        ' which asks about the unsaved card and leaves insert mode.
        If id <> IdCourant() OrElse MajPatient.mode = "insert" Then ChangePatientCourant(id)
    End Sub

    Private Sub dgvPatients_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPatients.CellDoubleClick
        If e.RowIndex >= 0 Then OuvrirConsultations()
    End Sub

    Private Sub Consultations_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If Not e.Control Then Exit Sub
        Select Case e.KeyCode
            Case Keys.N : NouvelleFiche()
            Case Keys.W : FermerOnglet()
            Case Keys.A, Keys.H, Keys.T
                ' Ctrl+A, Ctrl+H and Ctrl+T act only on the list page; A is active, H closed, T
                ' all.
                If TabControl1.SelectedIndex <> 0 Then Exit Sub
                requete_gridview_where = FILTRES(If(e.KeyCode = Keys.A, 0, If(e.KeyCode = Keys.H, 1, 2)))
                affiche_resultats()
            Case Else : Exit Sub
        End Select
        ' Reached only for the five handled keys; other Ctrl keys go on to the focused control.
        e.SuppressKeyPress = True
    End Sub

#End Region

#Region "Fiche patient"

    ''' <summary>
    ''' All cards, whatever the list filter, in descending name order; the navigator moves over this
    ''' set.
    ''' </summary>
    Private Sub ChargerFiches()
        Dim dts As DataSet = Requete("SELECT PatientNew.*, Origines.LibelleOrigine, therapie.label_therapie, diagnostic.label_mydiag" & FROM_PATIENT &
                                     " ORDER BY PatientNew.Nom DESC, PatientNew.Prenom DESC")
        For Each r As DataRow In dts.Tables(0).Rows
            For Each c As String In {"DateNaiss", "DatePremConsult"}
                ' NULL dates are replaced by today in the loaded copy so the date pickers have a
                ' value; saving such a card then writes today.
                If IsDBNull(r(c)) Then r(c) = Date.Today
            Next
        Next
        bNav = True
        navPatient.RefreshDts(dts)
        bNav = False
    End Sub

    ''' <summary>PatientID of the card shown (LblSaveID, bound to PatientID), 0 when none.</summary>
    Friend Function IdCourant() As Integer
        ' 0 when the label is empty or not a number.
        Return ClassVelriNix.StringToInteger(LblSaveID.Text)
    End Function

    ''' <summary>Patient for a door: the saved card shown; message 30 when it is a new, unsaved one.</summary>
    Private Function IdPatient() As Integer
        ' 0 both without a card and during a new card, so every door that checks for 0 stops after
        ' message 30.
        If IdCourant() = 0 OrElse MajPatient.mode = "insert" Then
            langue.message(30, MsgBoxStyle.Exclamation)
            Return 0
        End If
        Return IdCourant()
    End Function

    Private Sub Fiche_Modifiee(sender As Object, e As EventArgs)
        ' Ignored during fills by code and before MajPatient exists, since Lier runs while the
        ' controls are being registered.
        If bNav OrElse MajPatient Is Nothing Then Exit Sub
        ' The clinical texts are read-only: they change only when tit_editeur hands a text back.
        If TabControl1.SelectedIndex = 1 OrElse TypeOf sender Is RichTextBox Then MajPatient.ModeUpdate()
    End Sub

    ''' <summary>Unsaved card: message 35, "No" saves it before going on.</summary>
    Private Sub ConfirmerFiche()
        ' Asks only when something is pending; "No" saves, any other answer goes on and drops the
        ' changes.
        If (DetailModifié OrElse MajPatient.modifié) AndAlso langue.message(35, MsgBoxStyle.YesNo) = MsgBoxResult.No Then Save_Modif()
    End Sub

    ''' <summary>Shows the card of this patient (called by the list, the tabs and tit_editeur).</summary>
    Public Sub ChangePatientCourant(ByVal idPatient As Integer)
        ConfirmerFiche()
        bNav = True
        ' Recherche fails when the card is not among those loaded, as just after an insert: the
        ' cards are reloaded and searched again. ChargerFiches lowers bNav, hence raising it
        ' again.
        If Not navPatient.Recherche("PatientID", idPatient.ToString) Then
            ChargerFiches()
            bNav = True
            navPatient.Recherche("PatientID", idPatient.ToString)
        End If
        bNav = False
        ' FinEdition resets the state for the card now shown.
        FinEdition()
    End Sub

    Private Sub FinEdition()
        MajPatient.DesactiveBtn()
        DetailModifié = False
        TabPageDetail.Text = langue.label(44)
        ' Snapshot of every clinical text as shown; Save_Modif compares against it to find a text
        ' changed by the editor without MajPatient knowing.
        textesAffiches = champs.Select(Function(kv) kv.Value).OfType(Of RichTextBox).ToDictionary(Function(r) r, Function(r) r.Rtf)
        Affichediag(False)
        ' The status and the menu caption follow the hidden Actif label.
        lblStatutPatient.Text = If(EstVrai(lblActif.Text), langue.label(487), langue.label(488))
        mnuActif.Text = If(EstVrai(lblActif.Text), "Clôturer le dossier (fin de traitement)", "Rouvrir le dossier")
    End Sub

    ''' <summary>
    ''' A boolean column may come as "True", 1 or -1; case is ignored, and any other value is False.
    ''' </summary>
    Friend Shared Function EstVrai(valeur As Object) As Boolean
        Dim s As String = valeur.ToString.ToLower
        Return s = "true" OrElse s = "1" OrElse s = "-1"
    End Function

    Private Sub btnNav_Click(sender As Object, e As EventArgs) Handles btnPrem.Click, btnAvant.Click, btnApres.Click, btnDern.Click
        ConfirmerFiche()
        bNav = True
        If sender Is btnPrem Then
            navPatient.premier()
        ElseIf sender Is btnAvant Then
            navPatient.avant()
        ElseIf sender Is btnApres Then
            navPatient.apres()
        Else
            navPatient.dernier()
        End If
        bNav = False
        FinEdition()
    End Sub

    Private Sub NouvelleFiche() Handles btnNouveauPatient.Click, btnNouvelleFiche.Click
        ConfirmerFiche()
        ' Kept so btnAnnulerFiche can go back to the card shown before.
        idPrecedent = IdCourant()
        TabControl1.SelectedTab = TabPageDetail
        bNav = True
        ' ModeInsert writes the defaults given to Lier; bNav keeps those writes from calling
        ' Fiche_Modifiee.
        MajPatient.ModeInsert()
        bNav = False
        ' A new card counts as unsaved from the start, even with no field typed.
        DetailModifié = True
        Affichediag(False)
        lblStatutPatient.Text = langue.label(446)
        txtNom.Focus()
    End Sub

    Private Sub btnAnnulerFiche_Click(sender As Object, e As EventArgs) Handles btnAnnulerFiche.Click
        MajPatient.DesactiveBtn()
        ' Goes back to the card saved in idPrecedent and reselects its row in the list.
        ChangePatientCourant(idPrecedent)
        SelectionnerLigne(IdCourant())
    End Sub

    Private Sub btnEnregistrerFiche_Click(sender As Object, e As EventArgs) Handles btnEnregistrerFiche.Click
        Save_Modif()
    End Sub

    ''' <summary>
    ''' Checks the card through patient (which colours the wrong fields) and writes it to
    ''' PatientNew: INSERT for a new card, UPDATE otherwise. Also called by tit_editeur after it
    ''' has handed a clinical text back.
    ''' </summary>
    Public Sub Save_Modif()
        ' For an existing card with no change, every clinical text equal to its snapshot, nothing
        ' is written.
        If MajPatient.mode = "update" AndAlso Not MajPatient.modifié AndAlso textesAffiches.All(Function(kv) kv.Key.Rtf = kv.Value) Then Exit Sub
        ' patient checks the main fields; on error MsgErreur is the message number shown and
        ' nothing is written.
        Dim p As New patient
        p.Nom = txtNom.Text
        p.Prenom = txtPrenom.Text
        p.DateNaissance = dtpDateNaiss.Value.Date
        p.Sexe = cboSexe.Text
        p.TelPrincipal = TxtTelPort.Text
        p.TelSecondaire = txtTelFixe.Text
        p.Email = txtEMail.Text
        p.CP = mtxtCodePost.Text
        p.Origine = cboCodeOrigine.Text
        p.Motif = txtMotifConsult.Text
        p.DatePremConsultation = dtpDatePremConsult.Value.Date
        If p.Erreur Then
            langue.message(p.MsgErreur, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' First every control registered with sauver, then the cleaned values from patient and the
        ' codes overwrite or add their columns.
        Dim v As New Dictionary(Of String, Object)
        For Each kv As KeyValuePair(Of String, Control) In champs
            v(kv.Key) = Valeur(kv.Value, kv.Key)
        Next
        v("Nom") = p.Nom
        v("Prenom") = p.Prenom
        v("TelPort") = p.TelPrincipal
        ' Combo labels become codes: CodeOrigine is NULL when not found, therapie and mydiag fall
        ' back to idx 1.
        v("CodeOrigine") = Cherche(tblOrigines, "LibelleOrigine", cboCodeOrigine.Text, "CodeOrigine")
        v("therapie") = Cherche(tblTherapie, "label_therapie", cbo_therapie.Text, "idx", 1)
        v("mydiag") = Cherche(tblDiagnostic, "label_mydiag", cbo_mydiag.Text, "idx", 1)
        ' Empty keys or "NC" are stored as "NS".
        v("MainDiag") = CleDiag(lblMainDiag.Text)
        v("SubDiag") = CleDiag(lblSubDiag.Text)
        v("personnalite") = CleDiag(lblPersonnalite.Text)

        Dim id As Integer = IdCourant()
        Dim insertion As Boolean = (MajPatient.mode = "insert")
        Dim ok As Boolean
        If insertion Then
            ' Duplicate warning from the "Nom Prénom né(e) le ..." list
            For Each s As String In AutoComplete.SI_ListPatient
                If s.StartsWith(p.Nom & " " & p.Prenom & " né(e)", StringComparison.CurrentCultureIgnoreCase) AndAlso
                    MsgBox(s & vbCrLf & "Ce patient existe déjà. Voulez-vous quand même créer cette fiche ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            Next
            v("Actif") = True
            ' Columns and placeholders come from the same dictionary; its Keys and Values
            ' enumerate in the same order, so each value meets its column.
            ok = Executer("INSERT INTO PatientNew (" & String.Join(", ", v.Keys) & ") VALUES (" & String.Join(", ", v.Keys.Select(Function(k) "?")) & ")", v.Values.ToArray)
            ' The new card's id is taken as the highest PatientID after the insert.
            id = ClassVelriNix.StringToInteger(Lire("SELECT MAX(PatientID) FROM PatientNew"))
        Else
            ' The id goes last, for the WHERE.
            ok = Executer("UPDATE PatientNew SET " & String.Join(", ", v.Keys.Select(Function(k) k & "=?")) & " WHERE PatientID=?", v.Values.Concat({CObj(id)}).ToArray)
        End If
        If Not ok Then
            langue.message(30, MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' After a write the card is reloaded and shown, the name suggestions rebuilt and the list
        ' refreshed, so a new patient appears everywhere.
        MajPatient.DesactiveBtn()
        DetailModifié = False
        ChargerFiches()
        ChangePatientCourant(id)
        AutoComplete.Saisie_Intelligente_search()
        AutoComplete.Saisie_Intelligente_NewPatient()
        affiche_resultats()
        ' Contacts are synced only for a new card and when the setting is on; a failure is logged
        ' and does not undo the save.
        If insertion AndAlso My.Settings.synchroOutlook Then
            Try
                ContactOutlook.Synchro()
            Catch ex As Exception
                ClassVelriNix.log("[Consultations] Synchro Outlook : " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' An empty rich box is stored as "", a picker as its date alone, a column ending in "age" as
    ''' an integer or NULL when the text is not a number, anything else as trimmed text.
    ''' </summary>
    Private Function Valeur(c As Control, colonne As String) As Object
        If TypeOf c Is RichTextBox Then
            Dim rtb As RichTextBox = c
            Return If(rtb.TextLength = 0, "", rtb.Rtf)
        End If
        If TypeOf c Is DateTimePicker Then Return CType(c, DateTimePicker).Value.Date
        If colonne.EndsWith("age") Then Return If(IsNumeric(c.Text), CObj(CInt(c.Text)), DBNull.Value)
        Return c.Text.Trim
    End Function

    Private Shared Function CleDiag(cle As String) As String
        ' "NC" and "   " give "NS"; " x " gives "x".
        Return If(cle.Trim = "" OrElse cle = "NC", "NS", cle.Trim)
    End Function

    ''' <summary>Shows the DSM labels of the three keys; True (DSM pickers) also saves them.</summary>
    Public Sub Affichediag(ByVal modif As Boolean)
        ' The three hidden keys give the text shown under the diagnostic.
        lblDiagnostic.Text = TexteDiag(lblMainDiag.Text, lblSubDiag.Text, lblPersonnalite.Text)
        If modif Then
            ' From the DSM pickers the card is marked changed; an existing card is saved at once,
            ' a new one waits for its own save.
            MajPatient.ModeUpdate()
            If MajPatient.mode = "update" Then Save_Modif()
        End If
    End Sub

    Friend Shared Function TexteDiag(principal As String, comorbidite As String, personnalite As String) As String
        ' When all three keys count as "NS", label 482 alone is shown.
        If CleDiag(principal) = "NS" AndAlso CleDiag(comorbidite) = "NS" AndAlso CleDiag(personnalite) = "NS" Then Return langue.label(482)
        Return langue.label(59).Trim & " : " & DSM.Desease(principal) & vbCrLf & langue.label(483).Trim & langue.label(484) & ": " &
            DSM.Desease(comorbidite) & vbCrLf & "Personnalité / Autre : " & DSM.Desease(personnalite)
    End Function

    Private Sub btnDSM_Click(sender As Object, e As EventArgs) Handles btnDSM.Click
        ' The setting "referentielDiagnostic" chooses the DSM5 picker; any other value opens the
        ' DSM4 one.
        If settings.GetValue_settings("referentielDiagnostic") = "DSM5" Then
            Using f As New DSM5_dev
                f.ShowDialog()
            End Using
        Else
            Using f As New frmDSM4
                f.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Clinique_DoubleClick(sender As Object, e As MouseEventArgs)
        ' The editor needs a saved card, since it receives IdCourant.
        If IdCourant() = 0 OrElse MajPatient.mode = "insert" Then
            langue.message(36, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim rtb As RichTextBox = sender
        ' Titled "Tag - Nom Prenom"; the box itself is handed to the editor.
        Global.VelriNix.Forms.NewForm(rtb.Tag & " - " & txtNom.Text & " " & txtPrenom.Text, rtb, IdCourant(), IdQuestionnaire(IdCourant()))
    End Sub

    ''' <summary>Online questionnaire login of a patient (ClassVelriNix.MakeIdQuestionnaire).</summary>
    Friend Function IdQuestionnaire(id As Integer) As String
        ' The login is built from the name and first name joined without a separator; "" when the
        ' patient is not found.
        Dim t As DataTable = Requete("SELECT Nom, Prenom FROM PatientNew WHERE PatientID=?", id).Tables(0)
        If t.Rows.Count = 0 Then Return ""
        Return ClassVelriNix.MakeIdQuestionnaire(t.Rows(0)(0).ToString & t.Rows(0)(1).ToString)
    End Function

#End Region

#Region "Portes vers les autres écrans"

    Private Sub OuvrirConsultations() Handles mnuConsultations.Click, cmsConsultations.Click, btnConsultFiche.Click
        Dim id As Integer = IdPatient()
        ' The tab is titled with the card's name and is selected, with message 31 when it was
        ' already open.
        If id > 0 Then CreerOngletConsult(txtNom.Text & " " & txtPrenom.Text, id, True, True)
    End Sub

    Private Sub mnuFiche_Click(sender As Object, e As EventArgs) Handles mnuFiche.Click, cmsFiche.Click
        TabControl1.SelectedTab = TabPageDetail
    End Sub

    Private Sub btnRecherche_Click(sender As Object, e As EventArgs) Handles btnRecherche.Click
        Search.Show()
        Search.BringToFront()
    End Sub

    Private Sub btnRapport_Click(sender As Object, e As EventArgs) Handles btnRapport.Click
        ensemble.Show()
        ensemble.BringToFront()
    End Sub

    Private Sub Marquer_Click(sender As Object, e As EventArgs) Handles mnuMarquer.Click, cmsMarquer.Click
        Dim id As Integer = IdPatient()
        If id = 0 Then Exit Sub
        ' Toggles the mark, then rebuilds the favourites menu and the list, which
        ' Favoris.datagridview marks.
        If Favoris.contains(id) Then Favoris.drop(id) Else Favoris.add(id)
        Favoris.MakeDropDownItem(mnuFavoris)
        affiche_resultats()
    End Sub

    Private Sub mnuFavoris_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles mnuFavoris.DropDownItemClicked
        ' A patient entry ends with ",id" after its last comma, as "Nom, Prenom, 12" gives 12; an
        ' entry without a comma is the one that clears the list.
        Dim t() As String = Split(e.ClickedItem.Text, ",")
        If UBound(t) = 0 Then
            Favoris.clear(mnuFavoris)
            affiche_resultats()
        Else
            ChangePatientCourant(CInt(t(UBound(t))))
            TabControl1.SelectedTab = TabPageDetail
        End If
    End Sub

    Private Sub mnuHonoraires_Click(sender As Object, e As EventArgs) Handles mnuHonoraires.Click
        OuvrirHonoraires(IdPatient())
    End Sub

    Private Sub mnuAbsences_Click(sender As Object, e As EventArgs) Handles mnuAbsences.Click
        OuvrirAbsences(IdPatient())
    End Sub

    Private Sub mnuFacture_Click(sender As Object, e As EventArgs) Handles mnuFacture.Click
        Facturer(IdPatient())
    End Sub

    Private Sub mnuImprimer_Click(sender As Object, e As EventArgs) Handles mnuImprimer.Click
        Imprimer(IdPatient())
    End Sub

    Friend Sub OuvrirHonoraires(id As Integer)
        If id = 0 Then Exit Sub
        ' The patient goes through the shared PATIENT_ID before the check; when Patient_Exist is
        ' False message 86 is shown and no window opens.
        honoraires.PATIENT_ID = id
        If Not honoraires.Patient_Exist() Then
            langue.message(86, MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim f As New honoraires
        f.Show()
    End Sub

    Friend Sub OuvrirAbsences(id As Integer)
        If id = 0 Then Exit Sub
        absences.PATIENT_ID = id
        If Not absences.Patient_Exist() Then
            langue.message(86, MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim f As New absences
        f.Show()
    End Sub

    Friend Sub Facturer(id As Integer)
        If id = 0 Then Exit Sub
        ' The default instance of DialogFacture is disposed whatever the answer.
        If DialogFacture.ShowDialog() = DialogResult.OK Then Facturation.MakeFacture(id)
        DialogFacture.Dispose()
    End Sub

    Friend Sub Imprimer(id As Integer)
        If id = 0 Then Exit Sub
        ' PrintBox reads the patient from its shared PatientID.
        PrintBox.PatientID = id
        Using f As New PrintBox
            f.ShowDialog()
        End Using
    End Sub

    Private Sub mnuQuestionnaire_Click(sender As Object, e As EventArgs) Handles mnuQuestionnaire.Click
        Dim id As Integer = IdPatient()
        If id = 0 Then Exit Sub
        If Not ClassVelriNix.AccesQuestionnaires Then
            MsgBox(langue.label(507), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        FormNavigateur.patient = txtNom.Text & " " & txtPrenom.Text
        FormNavigateur.mail_patient = txtEMail.Text
        FormNavigateur.tel_patient = TxtTelPort.Text
        ' The login is escaped for use in an address.
        FormNavigateur.id_patient = Uri.EscapeDataString(IdQuestionnaire(id))
        Dim f As New FormNavigateur
        f.Show()
    End Sub

    ''' <summary>Attachments folder of the patient: "base_dossiers\Nom_Prenom", as zip.vb names it.</summary>
    Private Function DossierPJ() As String
        ' The stored path is decoded, its last four characters (the extension) dropped and
        ' "_dossiers" added: "C:\x\base.mdb" gives "C:\x\base_dossiers\Nom_Prenom".
        ' CreateDirectory does nothing when the folder exists.
        Dim chemin As String = enigma.Decoding(My.Settings.CheminAcces)
        chemin = IO.Path.Combine(chemin.Substring(0, chemin.Length - 4) & "_dossiers", txtNom.Text.Trim & "_" & txtPrenom.Text.Trim)
        IO.Directory.CreateDirectory(chemin)
        Return chemin
    End Function

    Private Sub mnuPJ_Click(sender As Object, e As EventArgs) Handles mnuPJ.Click, cmsPJ.Click
        If IdPatient() = 0 Then Exit Sub
        Try
            ' Starting a folder path opens it in the shell's file browser.
            Process.Start(DossierPJ())
        Catch ex As Exception
            langue.message(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuJoindre_Click(sender As Object, e As EventArgs) Handles mnuJoindre.Click
        If IdPatient() = 0 Then Exit Sub
        Using dlg As New OpenFileDialog With {.Title = langue.label(155), .Filter = langue.label(156)}
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            Try
                ' The copy keeps the file name and replaces a file of the same name.
                IO.File.Copy(dlg.FileName, IO.Path.Combine(DossierPJ(), IO.Path.GetFileName(dlg.FileName)), True)
            Catch ex As Exception
                langue.message(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End Using
    End Sub

    ''' <summary>Closes (SQL.inactive: documents zipped) or reopens (SQL.active) the patient's file.</summary>
    Private Sub mnuActif_Click(sender As Object, e As EventArgs) Handles mnuActif.Click
        Dim id As Integer = IdPatient()
        If id = 0 Then Exit Sub
        ' The action follows the hidden Actif label; the cards and list are then reloaded to show
        ' the new state.
        If EstVrai(lblActif.Text) Then SQL.inactive(id) Else SQL.active(id)
        ChargerFiches()
        ChangePatientCourant(id)
        affiche_resultats()
    End Sub

    Private Sub mnuSupprimer_Click(sender As Object, e As EventArgs) Handles mnuSupprimer.Click
        Dim id As Integer = IdPatient()
        If id = 0 Then Exit Sub
        ' Refused while a consultation tab of this patient is open.
        If OngletConsultation(id) IsNot Nothing Then
            langue.message(85, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Message 83 is asked only when the patient has sessions, message 84 always; "No" to
        ' either stops.
        If ClassVelriNix.StringToInteger(Lire("SELECT count(*) FROM ConsultationNew WHERE PatientID=?", id)) > 0 AndAlso
            langue.message(83, MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        If langue.message(84, MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' Sessions go first; AndAlso skips the patient row when deleting the sessions failed.
        If Not (Executer("DELETE FROM ConsultationNew WHERE PatientID=?", id) AndAlso Executer("DELETE FROM PatientNew WHERE PatientID=?", id)) Then
            langue.message(82, MsgBoxStyle.Critical)
        End If
        ' The favourites, cards and list are refreshed even after a failure.
        If Favoris.contains(id) Then Favoris.drop(id)
        Favoris.MakeDropDownItem(mnuFavoris)
        MajPatient.DesactiveBtn()
        ChargerFiches()
        FinEdition()
        affiche_resultats()
    End Sub

    ''' <summary>After a list editor (ListeManager, Manage_table_therapie, FormMigration) closes.</summary>
    Private Sub RafraichirFiche()
        ' The id is read before the reload, which may move the navigator.
        Dim id As Integer = IdCourant()
        ChargerCombos()
        Dictionnaires.Load_LabelTherapie()
        DSM.loadDSM_Dic()
        ChargerFiches()
        If id > 0 Then ChangePatientCourant(id)
        affiche_resultats()
    End Sub

    Private Sub mnuOrigines_Click(sender As Object, e As EventArgs) Handles mnuOrigines.Click
        ' bNav is held while the modal editor is open, so list and card events raised meanwhile
        ' are ignored.
        bNav = True
        ListeManager.ShowDialog()
        ListeManager.Dispose()
        bNav = False
        RafraichirFiche()
    End Sub

    Private Sub mnuTables_Click(sender As Object, e As EventArgs) Handles mnuApproches.Click, mnuDiagnostics.Click
        ' The editor reads the table to manage from its shared TABLENAME.
        Manage_table_therapie.TABLENAME = If(sender Is mnuApproches, "therapie", "diagnostic")
        bNav = True
        Using f As New Manage_table_therapie
            f.ShowDialog()
        End Using
        bNav = False
        RafraichirFiche()
    End Sub

    Private Sub mnuSaisieAbsence_Click(sender As Object, e As EventArgs) Handles mnuSaisieAbsence.Click
        Using f As New AutocompleteSource
            f.NameSetting = NOM_LISTE_ABSENCE
            f.MaxLenght = 200
            f.ShowDialog()
        End Using
        ' The list is reread after the dialog, and open tabs see it through the shared collection.
        ChargerListeAbsence()
    End Sub

    Private Sub mnuFileActive_Click(sender As Object, e As EventArgs) Handles mnuFileActive.Click
        Using f As New Form_CleanFA
            f.ShowDialog()
        End Using
        affiche_resultats()
    End Sub

    Private Sub mnuMigration_Click(sender As Object, e As EventArgs) Handles mnuMigration.Click
        Using f As New FormMigration
            f.ShowDialog()
        End Using
        RafraichirFiche()
    End Sub

    Private Sub mnuNettoyer_Click(sender As Object, e As EventArgs) Handles mnuNettoyer.Click
        ' The status shows label 502 with " : OK" or " : échec".
        lblStatut.Text = langue.label(502) & If(zip.CleanDossierPatient(), " : OK", " : échec")
    End Sub

    Private Sub mnuOutlook_Click(sender As Object, e As EventArgs) Handles mnuSynchroOutlook.Click, mnuSupprOutlook.Click
        Try
            ' Any error from the sync is shown as a message, not thrown.
            If sender Is mnuSynchroOutlook Then ContactOutlook.Synchro() Else ContactOutlook.SupprimeInactifs()
        Catch ex As Exception
            langue.message(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Fermeture"

    ''' <summary>
    ''' End of the session: unsaved card (message 32) and tabs closed, then the working
    ''' .mdb is encrypted back to .vcb and deleted (fichier.CryptFile), and the backup reminder
    ''' offers a backup once the .vcb exists.
    ''' </summary>
    Private Sub Consultations_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Nothing is done when the load did not finish.
        If Not bCharge Then Exit Sub
        If (DetailModifié OrElse MajPatient.modifié) AndAlso langue.message(32, MsgBoxStyle.YesNo) = MsgBoxResult.No Then Save_Modif()
        ' ToList copies the tabs because each Fermer removes its page from the collection.
        For Each o As OngletConsult In TabControl1.TabPages.OfType(Of OngletConsult).ToList
            o.Fermer(True)
        Next
        ' Cleared before the file is handled, so a second closing event does nothing.
        bCharge = False
        Dim chemin As String = enigma.Decoding(My.Settings.CheminAcces)
        ' Only when the working file is in .mdb format and exists on disk.
        If ClassVelriNix.IsCheminAcces_isMDB_Format() AndAlso IO.File.Exists(chemin) Then
            Cursor = Cursors.WaitCursor
            ' A backup is offered only when encryption succeeded and ShouldIMadeABackup agrees.
            If fichier.CryptFile() AndAlso fichier.ShouldIMadeABackup() Then fichier.DoManualBackup()
            Cursor = Cursors.Default
        End If
    End Sub

#End Region

End Class
