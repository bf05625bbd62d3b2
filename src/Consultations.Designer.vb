<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Consultations
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripMain = New System.Windows.Forms.ToolStrip()
        Me.btnNouveauPatient = New System.Windows.Forms.ToolStripButton()
        Me.btnRecherche = New System.Windows.Forms.ToolStripButton()
        Me.btnRapport = New System.Windows.Forms.ToolStripButton()
        Me.ddDossier = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuConsultations = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFiche = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarquer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHonoraires = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbsences = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFacture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImprimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuestionnaire = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPJ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJoindre = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActif = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSupprimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ddListes = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuOrigines = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproches = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDiagnostics = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaisieAbsence = New System.Windows.Forms.ToolStripMenuItem()
        Me.ddOutils = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuFileActive = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMigration = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNettoyer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSynchroOutlook = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSupprOutlook = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFavoris = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnFermerOnglet = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatut = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSelection = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBarConsultation = New System.Windows.Forms.ToolStripProgressBar()
        Me.keyword_ProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageListe = New System.Windows.Forms.TabPage()
        Me.dgvPatients = New System.Windows.Forms.DataGridView()
        Me.cmsPatients = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsConsultations = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsFiche = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMarquer = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPJ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripListe = New System.Windows.Forms.ToolStrip()
        Me.ddAffichage = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuActifs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTermines = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTous = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblMotCle = New System.Windows.Forms.ToolStripLabel()
        Me.txtKeyword = New System.Windows.Forms.ToolStripTextBox()
        Me.btnChercher = New System.Windows.Forms.ToolStripButton()
        Me.TabPageDetail = New System.Windows.Forms.TabPage()
        Me.TabControlClinique = New System.Windows.Forms.TabControl()
        Me.GroupBoxDiag = New System.Windows.Forms.GroupBox()
        Me.lblDiagnostic = New System.Windows.Forms.Label()
        Me.lblStatutPatient = New System.Windows.Forms.Label()
        Me.lblMainDiag = New System.Windows.Forms.Label()
        Me.lblSubDiag = New System.Windows.Forms.Label()
        Me.lblPersonnalite = New System.Windows.Forms.Label()
        Me.LblSaveID = New System.Windows.Forms.Label()
        Me.lblActif = New System.Windows.Forms.Label()
        Me.GroupBoxConsult = New System.Windows.Forms.GroupBox()
        Me.lblPremConsult = New System.Windows.Forms.Label()
        Me.dtpDatePremConsult = New System.Windows.Forms.DateTimePicker()
        Me.lblOrigine = New System.Windows.Forms.Label()
        Me.cboCodeOrigine = New System.Windows.Forms.ComboBox()
        Me.lblNomOrigine = New System.Windows.Forms.Label()
        Me.txtNomOrigine = New System.Windows.Forms.TextBox()
        Me.lblApproche = New System.Windows.Forms.Label()
        Me.cbo_therapie = New System.Windows.Forms.ComboBox()
        Me.lblMyDiag = New System.Windows.Forms.Label()
        Me.cbo_mydiag = New System.Windows.Forms.ComboBox()
        Me.lblMotif = New System.Windows.Forms.Label()
        Me.txtMotifConsult = New System.Windows.Forms.TextBox()
        Me.lblMotsCles = New System.Windows.Forms.Label()
        Me.txtKeywords = New System.Windows.Forms.TextBox()
        Me.GroupBoxIdentite = New System.Windows.Forms.GroupBox()
        Me.lblNom = New System.Windows.Forms.Label()
        Me.txtNom = New System.Windows.Forms.TextBox()
        Me.lblPrenom = New System.Windows.Forms.Label()
        Me.txtPrenom = New System.Windows.Forms.TextBox()
        Me.lblNaiss = New System.Windows.Forms.Label()
        Me.dtpDateNaiss = New System.Windows.Forms.DateTimePicker()
        Me.lblSexe = New System.Windows.Forms.Label()
        Me.cboSexe = New System.Windows.Forms.ComboBox()
        Me.lblTel = New System.Windows.Forms.Label()
        Me.TxtTelPort = New System.Windows.Forms.TextBox()
        Me.txtTelFixe = New System.Windows.Forms.TextBox()
        Me.lblMail = New System.Windows.Forms.Label()
        Me.txtEMail = New System.Windows.Forms.TextBox()
        Me.lblAdresse = New System.Windows.Forms.Label()
        Me.txtAdresse1 = New System.Windows.Forms.TextBox()
        Me.txtAdresse2 = New System.Windows.Forms.TextBox()
        Me.lblCP = New System.Windows.Forms.Label()
        Me.mtxtCodePost = New System.Windows.Forms.MaskedTextBox()
        Me.lblVille = New System.Windows.Forms.Label()
        Me.txtVille = New System.Windows.Forms.TextBox()
        Me.ToolStripDetail = New System.Windows.Forms.ToolStrip()
        Me.btnPrem = New System.Windows.Forms.ToolStripButton()
        Me.btnAvant = New System.Windows.Forms.ToolStripButton()
        Me.lblPosition = New System.Windows.Forms.ToolStripLabel()
        Me.btnApres = New System.Windows.Forms.ToolStripButton()
        Me.btnDern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnNouvelleFiche = New System.Windows.Forms.ToolStripButton()
        Me.btnAnnulerFiche = New System.Windows.Forms.ToolStripButton()
        Me.btnEnregistrerFiche = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDSM = New System.Windows.Forms.ToolStripButton()
        Me.btnConsultFiche = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMain.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageListe.SuspendLayout()
        CType(Me.dgvPatients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsPatients.SuspendLayout()
        Me.ToolStripListe.SuspendLayout()
        Me.TabPageDetail.SuspendLayout()
        Me.GroupBoxDiag.SuspendLayout()
        Me.GroupBoxConsult.SuspendLayout()
        Me.GroupBoxIdentite.SuspendLayout()
        Me.ToolStripDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripMain
        '
        Me.ToolStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNouveauPatient, Me.btnRecherche, Me.btnRapport, Me.ddDossier, Me.ddListes, Me.ddOutils, Me.mnuFavoris, Me.btnFermerOnglet})
        Me.ToolStripMain.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripMain.Name = "ToolStripMain"
        Me.ToolStripMain.Size = New System.Drawing.Size(1184, 25)
        Me.ToolStripMain.TabIndex = 0
        '
        'btnNouveauPatient
        '
        Me.btnNouveauPatient.Image = Global.VelriNix.My.Resources.Resources.newfile
        Me.btnNouveauPatient.Name = "btnNouveauPatient"
        Me.btnNouveauPatient.Text = "Nouveau Patient"
        '
        'btnRecherche
        '
        Me.btnRecherche.Image = Global.VelriNix.My.Resources.Resources.search
        Me.btnRecherche.Name = "btnRecherche"
        Me.btnRecherche.Text = "Recherche avancée"
        '
        'btnRapport
        '
        Me.btnRapport.Image = Global.VelriNix.My.Resources.Resources.Rapport
        Me.btnRapport.Name = "btnRapport"
        Me.btnRapport.Text = "Rapport d'activité"
        '
        'ddDossier
        '
        Me.ddDossier.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConsultations, Me.mnuFiche, Me.mnuMarquer, Me.mnuHonoraires, Me.mnuAbsences, Me.mnuFacture, Me.mnuImprimer, Me.mnuQuestionnaire, Me.mnuPJ, Me.mnuJoindre, Me.mnuActif, Me.mnuSupprimer})
        Me.ddDossier.Image = Global.VelriNix.My.Resources.Resources.dossier
        Me.ddDossier.Name = "ddDossier"
        Me.ddDossier.Text = "Dossier patient"
        '
        'mnuConsultations
        '
        Me.mnuConsultations.Image = Global.VelriNix.My.Resources.Resources.consuit
        Me.mnuConsultations.Name = "mnuConsultations"
        Me.mnuConsultations.Text = "Voir les consultations"
        '
        'mnuFiche
        '
        Me.mnuFiche.Name = "mnuFiche"
        Me.mnuFiche.Text = "Voir le Détail du patient"
        '
        'mnuMarquer
        '
        Me.mnuMarquer.Name = "mnuMarquer"
        Me.mnuMarquer.Text = "Marquer / démarquer ce patient"
        '
        'mnuHonoraires
        '
        Me.mnuHonoraires.Name = "mnuHonoraires"
        Me.mnuHonoraires.Text = "Honoraires"
        '
        'mnuAbsences
        '
        Me.mnuAbsences.Name = "mnuAbsences"
        Me.mnuAbsences.Text = "Absences"
        '
        'mnuFacture
        '
        Me.mnuFacture.Name = "mnuFacture"
        Me.mnuFacture.Text = "Editer une facture"
        '
        'mnuImprimer
        '
        Me.mnuImprimer.Image = Global.VelriNix.My.Resources.Resources.print
        Me.mnuImprimer.Name = "mnuImprimer"
        Me.mnuImprimer.Text = "Imprimer le dossier clinique"
        '
        'mnuQuestionnaire
        '
        Me.mnuQuestionnaire.Name = "mnuQuestionnaire"
        Me.mnuQuestionnaire.Text = "Questionnaire"
        '
        'mnuPJ
        '
        Me.mnuPJ.Image = Global.VelriNix.My.Resources.Resources.goDossier
        Me.mnuPJ.Name = "mnuPJ"
        Me.mnuPJ.Text = "Ouvrir les Pièces jointes du patient"
        '
        'mnuJoindre
        '
        Me.mnuJoindre.Name = "mnuJoindre"
        Me.mnuJoindre.Text = "Joindre un document"
        '
        'mnuActif
        '
        Me.mnuActif.Name = "mnuActif"
        Me.mnuActif.Text = "Clôturer le dossier"
        '
        'mnuSupprimer
        '
        Me.mnuSupprimer.Name = "mnuSupprimer"
        Me.mnuSupprimer.Text = "Supprimer le dossier"
        '
        'ddListes
        '
        Me.ddListes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOrigines, Me.mnuApproches, Me.mnuDiagnostics, Me.mnuSaisieAbsence})
        Me.ddListes.Image = Global.VelriNix.My.Resources.Resources.liste
        Me.ddListes.Name = "ddListes"
        Me.ddListes.Text = "Listes"
        '
        'mnuOrigines
        '
        Me.mnuOrigines.Name = "mnuOrigines"
        Me.mnuOrigines.Text = "Origines des patients"
        '
        'mnuApproches
        '
        Me.mnuApproches.Name = "mnuApproches"
        Me.mnuApproches.Text = "Types d'approches"
        '
        'mnuDiagnostics
        '
        Me.mnuDiagnostics.Name = "mnuDiagnostics"
        Me.mnuDiagnostics.Text = "Diagnostics personnalisés"
        '
        'mnuSaisieAbsence
        '
        Me.mnuSaisieAbsence.Name = "mnuSaisieAbsence"
        Me.mnuSaisieAbsence.Text = "Saisie automatique des absences"
        '
        'ddOutils
        '
        Me.ddOutils.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileActive, Me.mnuMigration, Me.mnuNettoyer, Me.mnuSynchroOutlook, Me.mnuSupprOutlook})
        Me.ddOutils.Image = Global.VelriNix.My.Resources.Resources.tools
        Me.ddOutils.Name = "ddOutils"
        Me.ddOutils.Text = "Outils"
        '
        'mnuFileActive
        '
        Me.mnuFileActive.Name = "mnuFileActive"
        Me.mnuFileActive.Text = "Gestionnaire de File Active"
        '
        'mnuMigration
        '
        Me.mnuMigration.Name = "mnuMigration"
        Me.mnuMigration.Text = "Migration des diagnostics DSM IV vers DSM 5"
        '
        'mnuNettoyer
        '
        Me.mnuNettoyer.Name = "mnuNettoyer"
        Me.mnuNettoyer.Text = "Supprimer les dossiers patients vides"
        '
        'mnuSynchroOutlook
        '
        Me.mnuSynchroOutlook.Image = Global.VelriNix.My.Resources.Resources.outlook
        Me.mnuSynchroOutlook.Name = "mnuSynchroOutlook"
        Me.mnuSynchroOutlook.Text = "Synchroniser vos contacts Outlook"
        '
        'mnuSupprOutlook
        '
        Me.mnuSupprOutlook.Name = "mnuSupprOutlook"
        Me.mnuSupprOutlook.Text = "Suppression des contacts Outlook non actifs"
        '
        'mnuFavoris
        '
        Me.mnuFavoris.Name = "mnuFavoris"
        Me.mnuFavoris.Text = "Mes marques"
        Me.mnuFavoris.Visible = False
        '
        'btnFermerOnglet
        '
        Me.btnFermerOnglet.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnFermerOnglet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFermerOnglet.Image = Global.VelriNix.My.Resources.Resources.close
        Me.btnFermerOnglet.Name = "btnFermerOnglet"
        Me.btnFermerOnglet.Text = "Fermer l'onglet"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatut, Me.lblSelection, Me.ProgressBarConsultation, Me.keyword_ProgressBar, Me.lblMode})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 639)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1184, 22)
        Me.StatusStrip1.TabIndex = 2
        '
        'lblStatut
        '
        Me.lblStatut.Name = "lblStatut"
        Me.lblStatut.Spring = True
        Me.lblStatut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSelection
        '
        Me.lblSelection.Name = "lblSelection"
        '
        'ProgressBarConsultation
        '
        Me.ProgressBarConsultation.Name = "ProgressBarConsultation"
        Me.ProgressBarConsultation.Size = New System.Drawing.Size(120, 16)
        Me.ProgressBarConsultation.Visible = False
        '
        'keyword_ProgressBar
        '
        Me.keyword_ProgressBar.Name = "keyword_ProgressBar"
        Me.keyword_ProgressBar.Size = New System.Drawing.Size(80, 16)
        Me.keyword_ProgressBar.Visible = False
        '
        'lblMode
        '
        Me.lblMode.Name = "lblMode"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageListe)
        Me.TabControl1.Controls.Add(Me.TabPageDetail)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 25)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1184, 614)
        Me.TabControl1.TabIndex = 1
        '
        'TabPageListe
        '
        Me.TabPageListe.Controls.Add(Me.dgvPatients)
        Me.TabPageListe.Controls.Add(Me.ToolStripListe)
        Me.TabPageListe.Location = New System.Drawing.Point(4, 22)
        Me.TabPageListe.Name = "TabPageListe"
        Me.TabPageListe.Size = New System.Drawing.Size(1176, 588)
        Me.TabPageListe.TabIndex = 0
        Me.TabPageListe.Text = "Liste Patients"
        Me.TabPageListe.UseVisualStyleBackColor = True
        '
        'dgvPatients
        '
        Me.dgvPatients.AllowUserToAddRows = False
        Me.dgvPatients.AllowUserToDeleteRows = False
        Me.dgvPatients.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPatients.BackgroundColor = System.Drawing.Color.White
        Me.dgvPatients.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPatients.ContextMenuStrip = Me.cmsPatients
        Me.dgvPatients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPatients.Location = New System.Drawing.Point(0, 25)
        Me.dgvPatients.MultiSelect = False
        Me.dgvPatients.Name = "dgvPatients"
        Me.dgvPatients.ReadOnly = True
        Me.dgvPatients.RowHeadersVisible = False
        Me.dgvPatients.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPatients.Size = New System.Drawing.Size(1176, 563)
        Me.dgvPatients.TabIndex = 1
        '
        'cmsPatients
        '
        Me.cmsPatients.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsConsultations, Me.cmsFiche, Me.cmsMarquer, Me.cmsPJ})
        Me.cmsPatients.Name = "cmsPatients"
        '
        'cmsConsultations
        '
        Me.cmsConsultations.Name = "cmsConsultations"
        Me.cmsConsultations.Text = "Voir les consultations"
        '
        'cmsFiche
        '
        Me.cmsFiche.Name = "cmsFiche"
        Me.cmsFiche.Text = "Voir le Détail du patient"
        '
        'cmsMarquer
        '
        Me.cmsMarquer.Name = "cmsMarquer"
        Me.cmsMarquer.Text = "Marquer / démarquer ce patient"
        '
        'cmsPJ
        '
        Me.cmsPJ.Name = "cmsPJ"
        Me.cmsPJ.Text = "Ouvrir les Pièces jointes du patient"
        '
        'ToolStripListe
        '
        Me.ToolStripListe.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ddAffichage, Me.btnChercher, Me.lblMotCle, Me.txtKeyword})
        Me.ToolStripListe.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripListe.Name = "ToolStripListe"
        Me.ToolStripListe.Size = New System.Drawing.Size(1176, 25)
        Me.ToolStripListe.TabIndex = 0
        '
        'ddAffichage
        '
        Me.ddAffichage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuActifs, Me.mnuTermines, Me.mnuTous})
        Me.ddAffichage.Image = Global.VelriNix.My.Resources.Resources.filtre
        Me.ddAffichage.Name = "ddAffichage"
        Me.ddAffichage.Text = "Affichage de la patientèle.."
        '
        'mnuActifs
        '
        Me.mnuActifs.Name = "mnuActifs"
        Me.mnuActifs.ShortcutKeyDisplayString = "Ctrl+A"
        Me.mnuActifs.Text = "Patients en cours de traitement"
        '
        'mnuTermines
        '
        Me.mnuTermines.Name = "mnuTermines"
        Me.mnuTermines.ShortcutKeyDisplayString = "Ctrl+H"
        Me.mnuTermines.Text = "Patients dont le traitement est terminé"
        '
        'mnuTous
        '
        Me.mnuTous.Name = "mnuTous"
        Me.mnuTous.ShortcutKeyDisplayString = "Ctrl+T"
        Me.mnuTous.Text = "Liste de toute la patientèle"
        '
        'lblMotCle
        '
        Me.lblMotCle.Name = "lblMotCle"
        Me.lblMotCle.Text = "Recherche par mot-s clef-s :"
        '
        'txtKeyword
        '
        Me.txtKeyword.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtKeyword.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(200, 25)
        '
        'btnChercher
        '
        Me.btnChercher.Image = Global.VelriNix.My.Resources.Resources.search1
        Me.btnChercher.Name = "btnChercher"
        Me.btnChercher.Text = "Rechercher / Actualiser"
        '
        'TabPageDetail
        '
        Me.TabPageDetail.AutoScroll = True
        Me.TabPageDetail.Controls.Add(Me.TabControlClinique)
        Me.TabPageDetail.Controls.Add(Me.GroupBoxDiag)
        Me.TabPageDetail.Controls.Add(Me.GroupBoxConsult)
        Me.TabPageDetail.Controls.Add(Me.GroupBoxIdentite)
        Me.TabPageDetail.Controls.Add(Me.ToolStripDetail)
        Me.TabPageDetail.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDetail.Name = "TabPageDetail"
        Me.TabPageDetail.Size = New System.Drawing.Size(1176, 588)
        Me.TabPageDetail.TabIndex = 1
        Me.TabPageDetail.Text = "Détail Patient"
        Me.TabPageDetail.UseVisualStyleBackColor = True
        '
        'TabControlClinique
        '
        Me.TabControlClinique.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlClinique.Location = New System.Drawing.Point(6, 272)
        Me.TabControlClinique.Name = "TabControlClinique"
        Me.TabControlClinique.SelectedIndex = 0
        Me.TabControlClinique.Size = New System.Drawing.Size(1164, 310)
        Me.TabControlClinique.TabIndex = 4
        '
        'GroupBoxDiag
        '
        Me.GroupBoxDiag.Controls.Add(Me.lblDiagnostic)
        Me.GroupBoxDiag.Controls.Add(Me.lblStatutPatient)
        Me.GroupBoxDiag.Controls.Add(Me.lblMainDiag)
        Me.GroupBoxDiag.Controls.Add(Me.lblSubDiag)
        Me.GroupBoxDiag.Controls.Add(Me.lblPersonnalite)
        Me.GroupBoxDiag.Controls.Add(Me.LblSaveID)
        Me.GroupBoxDiag.Controls.Add(Me.lblActif)
        Me.GroupBoxDiag.Location = New System.Drawing.Point(856, 31)
        Me.GroupBoxDiag.Name = "GroupBoxDiag"
        Me.GroupBoxDiag.Size = New System.Drawing.Size(314, 235)
        Me.GroupBoxDiag.TabIndex = 3
        Me.GroupBoxDiag.TabStop = False
        Me.GroupBoxDiag.Text = "Outil Diagnostique"
        '
        'lblDiagnostic
        '
        Me.lblDiagnostic.Location = New System.Drawing.Point(8, 20)
        Me.lblDiagnostic.Name = "lblDiagnostic"
        Me.lblDiagnostic.Size = New System.Drawing.Size(298, 150)
        '
        'lblStatutPatient
        '
        Me.lblStatutPatient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblStatutPatient.Location = New System.Drawing.Point(8, 180)
        Me.lblStatutPatient.Name = "lblStatutPatient"
        Me.lblStatutPatient.Size = New System.Drawing.Size(298, 45)
        '
        'lblMainDiag
        '
        Me.lblMainDiag.Name = "lblMainDiag"
        Me.lblMainDiag.Visible = False
        '
        'lblSubDiag
        '
        Me.lblSubDiag.Name = "lblSubDiag"
        Me.lblSubDiag.Visible = False
        '
        'lblPersonnalite
        '
        Me.lblPersonnalite.Name = "lblPersonnalite"
        Me.lblPersonnalite.Visible = False
        '
        'LblSaveID
        '
        Me.LblSaveID.Name = "LblSaveID"
        Me.LblSaveID.Visible = False
        '
        'lblActif
        '
        Me.lblActif.Name = "lblActif"
        Me.lblActif.Visible = False
        '
        'GroupBoxConsult
        '
        Me.GroupBoxConsult.Controls.Add(Me.lblPremConsult)
        Me.GroupBoxConsult.Controls.Add(Me.dtpDatePremConsult)
        Me.GroupBoxConsult.Controls.Add(Me.lblOrigine)
        Me.GroupBoxConsult.Controls.Add(Me.cboCodeOrigine)
        Me.GroupBoxConsult.Controls.Add(Me.lblNomOrigine)
        Me.GroupBoxConsult.Controls.Add(Me.txtNomOrigine)
        Me.GroupBoxConsult.Controls.Add(Me.lblApproche)
        Me.GroupBoxConsult.Controls.Add(Me.cbo_therapie)
        Me.GroupBoxConsult.Controls.Add(Me.lblMyDiag)
        Me.GroupBoxConsult.Controls.Add(Me.cbo_mydiag)
        Me.GroupBoxConsult.Controls.Add(Me.lblMotif)
        Me.GroupBoxConsult.Controls.Add(Me.txtMotifConsult)
        Me.GroupBoxConsult.Controls.Add(Me.lblMotsCles)
        Me.GroupBoxConsult.Controls.Add(Me.txtKeywords)
        Me.GroupBoxConsult.Location = New System.Drawing.Point(426, 31)
        Me.GroupBoxConsult.Name = "GroupBoxConsult"
        Me.GroupBoxConsult.Size = New System.Drawing.Size(424, 235)
        Me.GroupBoxConsult.TabIndex = 2
        Me.GroupBoxConsult.TabStop = False
        Me.GroupBoxConsult.Text = "Première consultation"
        '
        'lblPremConsult
        '
        Me.lblPremConsult.AutoSize = True
        Me.lblPremConsult.Location = New System.Drawing.Point(8, 23)
        Me.lblPremConsult.Name = "lblPremConsult"
        Me.lblPremConsult.Text = "Date :"
        '
        'dtpDatePremConsult
        '
        Me.dtpDatePremConsult.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatePremConsult.Location = New System.Drawing.Point(130, 20)
        Me.dtpDatePremConsult.Name = "dtpDatePremConsult"
        Me.dtpDatePremConsult.Size = New System.Drawing.Size(120, 20)
        Me.dtpDatePremConsult.TabIndex = 0
        '
        'lblOrigine
        '
        Me.lblOrigine.AutoSize = True
        Me.lblOrigine.Location = New System.Drawing.Point(8, 49)
        Me.lblOrigine.Name = "lblOrigine"
        '
        'cboCodeOrigine
        '
        Me.cboCodeOrigine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCodeOrigine.Location = New System.Drawing.Point(130, 46)
        Me.cboCodeOrigine.Name = "cboCodeOrigine"
        Me.cboCodeOrigine.Size = New System.Drawing.Size(280, 21)
        Me.cboCodeOrigine.TabIndex = 1
        '
        'lblNomOrigine
        '
        Me.lblNomOrigine.AutoSize = True
        Me.lblNomOrigine.Location = New System.Drawing.Point(8, 75)
        Me.lblNomOrigine.Name = "lblNomOrigine"
        '
        'txtNomOrigine
        '
        Me.txtNomOrigine.Location = New System.Drawing.Point(130, 72)
        Me.txtNomOrigine.MaxLength = 50
        Me.txtNomOrigine.Name = "txtNomOrigine"
        Me.txtNomOrigine.Size = New System.Drawing.Size(280, 20)
        Me.txtNomOrigine.TabIndex = 2
        '
        'lblApproche
        '
        Me.lblApproche.AutoSize = True
        Me.lblApproche.Location = New System.Drawing.Point(8, 101)
        Me.lblApproche.Name = "lblApproche"
        Me.lblApproche.Text = "Approche :"
        '
        'cbo_therapie
        '
        Me.cbo_therapie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_therapie.Location = New System.Drawing.Point(130, 98)
        Me.cbo_therapie.Name = "cbo_therapie"
        Me.cbo_therapie.Size = New System.Drawing.Size(280, 21)
        Me.cbo_therapie.TabIndex = 3
        '
        'lblMyDiag
        '
        Me.lblMyDiag.AutoSize = True
        Me.lblMyDiag.Location = New System.Drawing.Point(8, 127)
        Me.lblMyDiag.Name = "lblMyDiag"
        Me.lblMyDiag.Text = "Diagnostic :"
        '
        'cbo_mydiag
        '
        Me.cbo_mydiag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_mydiag.Location = New System.Drawing.Point(130, 124)
        Me.cbo_mydiag.Name = "cbo_mydiag"
        Me.cbo_mydiag.Size = New System.Drawing.Size(280, 21)
        Me.cbo_mydiag.TabIndex = 4
        '
        'lblMotif
        '
        Me.lblMotif.Location = New System.Drawing.Point(8, 153)
        Me.lblMotif.Name = "lblMotif"
        Me.lblMotif.Size = New System.Drawing.Size(120, 45)
        '
        'txtMotifConsult
        '
        Me.txtMotifConsult.Location = New System.Drawing.Point(130, 150)
        Me.txtMotifConsult.Multiline = True
        Me.txtMotifConsult.Name = "txtMotifConsult"
        Me.txtMotifConsult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMotifConsult.Size = New System.Drawing.Size(280, 48)
        Me.txtMotifConsult.TabIndex = 5
        '
        'lblMotsCles
        '
        Me.lblMotsCles.AutoSize = True
        Me.lblMotsCles.Location = New System.Drawing.Point(8, 207)
        Me.lblMotsCles.Name = "lblMotsCles"
        '
        'txtKeywords
        '
        Me.txtKeywords.Location = New System.Drawing.Point(130, 204)
        Me.txtKeywords.MaxLength = 200
        Me.txtKeywords.Name = "txtKeywords"
        Me.txtKeywords.Size = New System.Drawing.Size(280, 20)
        Me.txtKeywords.TabIndex = 6
        '
        'GroupBoxIdentite
        '
        Me.GroupBoxIdentite.Controls.Add(Me.lblNom)
        Me.GroupBoxIdentite.Controls.Add(Me.txtNom)
        Me.GroupBoxIdentite.Controls.Add(Me.lblPrenom)
        Me.GroupBoxIdentite.Controls.Add(Me.txtPrenom)
        Me.GroupBoxIdentite.Controls.Add(Me.lblNaiss)
        Me.GroupBoxIdentite.Controls.Add(Me.dtpDateNaiss)
        Me.GroupBoxIdentite.Controls.Add(Me.lblSexe)
        Me.GroupBoxIdentite.Controls.Add(Me.cboSexe)
        Me.GroupBoxIdentite.Controls.Add(Me.lblTel)
        Me.GroupBoxIdentite.Controls.Add(Me.TxtTelPort)
        Me.GroupBoxIdentite.Controls.Add(Me.txtTelFixe)
        Me.GroupBoxIdentite.Controls.Add(Me.lblMail)
        Me.GroupBoxIdentite.Controls.Add(Me.txtEMail)
        Me.GroupBoxIdentite.Controls.Add(Me.lblAdresse)
        Me.GroupBoxIdentite.Controls.Add(Me.txtAdresse1)
        Me.GroupBoxIdentite.Controls.Add(Me.txtAdresse2)
        Me.GroupBoxIdentite.Controls.Add(Me.lblCP)
        Me.GroupBoxIdentite.Controls.Add(Me.mtxtCodePost)
        Me.GroupBoxIdentite.Controls.Add(Me.lblVille)
        Me.GroupBoxIdentite.Controls.Add(Me.txtVille)
        Me.GroupBoxIdentite.Location = New System.Drawing.Point(6, 31)
        Me.GroupBoxIdentite.Name = "GroupBoxIdentite"
        Me.GroupBoxIdentite.Size = New System.Drawing.Size(414, 235)
        Me.GroupBoxIdentite.TabIndex = 1
        Me.GroupBoxIdentite.TabStop = False
        Me.GroupBoxIdentite.Text = "Informations personnelles"
        '
        'lblNom
        '
        Me.lblNom.AutoSize = True
        Me.lblNom.Location = New System.Drawing.Point(8, 23)
        Me.lblNom.Name = "lblNom"
        '
        'txtNom
        '
        Me.txtNom.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtNom.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtNom.Location = New System.Drawing.Point(100, 20)
        Me.txtNom.MaxLength = 50
        Me.txtNom.Name = "txtNom"
        Me.txtNom.Size = New System.Drawing.Size(300, 20)
        Me.txtNom.TabIndex = 0
        '
        'lblPrenom
        '
        Me.lblPrenom.AutoSize = True
        Me.lblPrenom.Location = New System.Drawing.Point(8, 49)
        Me.lblPrenom.Name = "lblPrenom"
        '
        'txtPrenom
        '
        Me.txtPrenom.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtPrenom.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtPrenom.Location = New System.Drawing.Point(100, 46)
        Me.txtPrenom.MaxLength = 50
        Me.txtPrenom.Name = "txtPrenom"
        Me.txtPrenom.Size = New System.Drawing.Size(300, 20)
        Me.txtPrenom.TabIndex = 1
        '
        'lblNaiss
        '
        Me.lblNaiss.AutoSize = True
        Me.lblNaiss.Location = New System.Drawing.Point(8, 75)
        Me.lblNaiss.Name = "lblNaiss"
        '
        'dtpDateNaiss
        '
        Me.dtpDateNaiss.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDateNaiss.Location = New System.Drawing.Point(100, 72)
        Me.dtpDateNaiss.Name = "dtpDateNaiss"
        Me.dtpDateNaiss.Size = New System.Drawing.Size(120, 20)
        Me.dtpDateNaiss.TabIndex = 2
        '
        'lblSexe
        '
        Me.lblSexe.AutoSize = True
        Me.lblSexe.Location = New System.Drawing.Point(240, 75)
        Me.lblSexe.Name = "lblSexe"
        '
        'cboSexe
        '
        Me.cboSexe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSexe.Items.AddRange(New Object() {"H", "F"})
        Me.cboSexe.Location = New System.Drawing.Point(300, 72)
        Me.cboSexe.Name = "cboSexe"
        Me.cboSexe.Size = New System.Drawing.Size(60, 21)
        Me.cboSexe.TabIndex = 3
        '
        'lblTel
        '
        Me.lblTel.AutoSize = True
        Me.lblTel.Location = New System.Drawing.Point(8, 101)
        Me.lblTel.Name = "lblTel"
        '
        'TxtTelPort
        '
        Me.TxtTelPort.Location = New System.Drawing.Point(100, 98)
        Me.TxtTelPort.MaxLength = 15
        Me.TxtTelPort.Name = "TxtTelPort"
        Me.TxtTelPort.Size = New System.Drawing.Size(145, 20)
        Me.TxtTelPort.TabIndex = 4
        '
        'txtTelFixe
        '
        Me.txtTelFixe.Location = New System.Drawing.Point(255, 98)
        Me.txtTelFixe.MaxLength = 15
        Me.txtTelFixe.Name = "txtTelFixe"
        Me.txtTelFixe.Size = New System.Drawing.Size(145, 20)
        Me.txtTelFixe.TabIndex = 5
        '
        'lblMail
        '
        Me.lblMail.AutoSize = True
        Me.lblMail.Location = New System.Drawing.Point(8, 127)
        Me.lblMail.Name = "lblMail"
        Me.lblMail.Text = "E-mail :"
        '
        'txtEMail
        '
        Me.txtEMail.Location = New System.Drawing.Point(100, 124)
        Me.txtEMail.MaxLength = 50
        Me.txtEMail.Name = "txtEMail"
        Me.txtEMail.Size = New System.Drawing.Size(300, 20)
        Me.txtEMail.TabIndex = 6
        '
        'lblAdresse
        '
        Me.lblAdresse.AutoSize = True
        Me.lblAdresse.Location = New System.Drawing.Point(8, 153)
        Me.lblAdresse.Name = "lblAdresse"
        '
        'txtAdresse1
        '
        Me.txtAdresse1.Location = New System.Drawing.Point(100, 150)
        Me.txtAdresse1.MaxLength = 50
        Me.txtAdresse1.Name = "txtAdresse1"
        Me.txtAdresse1.Size = New System.Drawing.Size(300, 20)
        Me.txtAdresse1.TabIndex = 7
        '
        'txtAdresse2
        '
        Me.txtAdresse2.Location = New System.Drawing.Point(100, 176)
        Me.txtAdresse2.MaxLength = 50
        Me.txtAdresse2.Name = "txtAdresse2"
        Me.txtAdresse2.Size = New System.Drawing.Size(300, 20)
        Me.txtAdresse2.TabIndex = 8
        '
        'lblCP
        '
        Me.lblCP.AutoSize = True
        Me.lblCP.Location = New System.Drawing.Point(8, 205)
        Me.lblCP.Name = "lblCP"
        '
        'mtxtCodePost
        '
        Me.mtxtCodePost.Location = New System.Drawing.Point(100, 202)
        Me.mtxtCodePost.MaxLength = 12
        Me.mtxtCodePost.Name = "mtxtCodePost"
        Me.mtxtCodePost.Size = New System.Drawing.Size(80, 20)
        Me.mtxtCodePost.TabIndex = 9
        '
        'lblVille
        '
        Me.lblVille.AutoSize = True
        Me.lblVille.Location = New System.Drawing.Point(190, 205)
        Me.lblVille.Name = "lblVille"
        '
        'txtVille
        '
        Me.txtVille.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtVille.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtVille.Location = New System.Drawing.Point(255, 202)
        Me.txtVille.MaxLength = 50
        Me.txtVille.Name = "txtVille"
        Me.txtVille.Size = New System.Drawing.Size(145, 20)
        Me.txtVille.TabIndex = 10
        '
        'ToolStripDetail
        '
        Me.ToolStripDetail.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPrem, Me.btnAvant, Me.lblPosition, Me.btnApres, Me.btnDern, Me.ToolStripSeparator1, Me.btnNouvelleFiche, Me.btnAnnulerFiche, Me.btnEnregistrerFiche, Me.ToolStripSeparator2, Me.btnDSM, Me.btnConsultFiche})
        Me.ToolStripDetail.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripDetail.Name = "ToolStripDetail"
        Me.ToolStripDetail.Size = New System.Drawing.Size(1176, 25)
        Me.ToolStripDetail.TabIndex = 0
        '
        'btnPrem
        '
        Me.btnPrem.Name = "btnPrem"
        Me.btnPrem.Text = "|<"
        '
        'btnAvant
        '
        Me.btnAvant.Name = "btnAvant"
        Me.btnAvant.Text = "<"
        '
        'lblPosition
        '
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Text = "0/0"
        '
        'btnApres
        '
        Me.btnApres.Name = "btnApres"
        Me.btnApres.Text = ">"
        '
        'btnDern
        '
        Me.btnDern.Name = "btnDern"
        Me.btnDern.Text = ">|"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'btnNouvelleFiche
        '
        Me.btnNouvelleFiche.Image = Global.VelriNix.My.Resources.Resources.newfile1
        Me.btnNouvelleFiche.Name = "btnNouvelleFiche"
        '
        'btnAnnulerFiche
        '
        Me.btnAnnulerFiche.Image = Global.VelriNix.My.Resources.Resources.annuler
        Me.btnAnnulerFiche.Name = "btnAnnulerFiche"
        '
        'btnEnregistrerFiche
        '
        Me.btnEnregistrerFiche.Enabled = False
        Me.btnEnregistrerFiche.Image = Global.VelriNix.My.Resources.Resources.save
        Me.btnEnregistrerFiche.Name = "btnEnregistrerFiche"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'btnDSM
        '
        Me.btnDSM.Image = Global.VelriNix.My.Resources.Resources.cas
        Me.btnDSM.Name = "btnDSM"
        '
        'btnConsultFiche
        '
        Me.btnConsultFiche.Image = Global.VelriNix.My.Resources.Resources.consuit
        Me.btnConsultFiche.Name = "btnConsultFiche"
        '
        'Consultations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 661)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStripMain)
        Me.Icon = Global.VelriNix.My.Resources.Resources.clinic456
        Me.KeyPreview = True
        Me.Name = "Consultations"
        Me.Text = "Consultations"
        Me.ToolStripMain.ResumeLayout(False)
        Me.ToolStripMain.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageListe.ResumeLayout(False)
        Me.TabPageListe.PerformLayout()
        CType(Me.dgvPatients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsPatients.ResumeLayout(False)
        Me.ToolStripListe.ResumeLayout(False)
        Me.ToolStripListe.PerformLayout()
        Me.TabPageDetail.ResumeLayout(False)
        Me.TabPageDetail.PerformLayout()
        Me.GroupBoxDiag.ResumeLayout(False)
        Me.GroupBoxConsult.ResumeLayout(False)
        Me.GroupBoxConsult.PerformLayout()
        Me.GroupBoxIdentite.ResumeLayout(False)
        Me.GroupBoxIdentite.PerformLayout()
        Me.ToolStripDetail.ResumeLayout(False)
        Me.ToolStripDetail.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNouveauPatient As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRecherche As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRapport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ddDossier As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuConsultations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMarquer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHonoraires As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbsences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFacture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImprimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQuestionnaire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPJ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuJoindre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuActif As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSupprimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ddListes As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuOrigines As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApproches As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDiagnostics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaisieAbsence As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ddOutils As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuFileActive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMigration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNettoyer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSynchroOutlook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSupprOutlook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFavoris As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFermerOnglet As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatut As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSelection As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBarConsultation As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents keyword_ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblMode As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageListe As System.Windows.Forms.TabPage
    Friend WithEvents dgvPatients As System.Windows.Forms.DataGridView
    Friend WithEvents cmsPatients As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsConsultations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsFiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMarquer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPJ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripListe As System.Windows.Forms.ToolStrip
    Friend WithEvents ddAffichage As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuActifs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTermines As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTous As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblMotCle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtKeyword As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnChercher As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPageDetail As System.Windows.Forms.TabPage
    Friend WithEvents TabControlClinique As System.Windows.Forms.TabControl
    Friend WithEvents GroupBoxDiag As System.Windows.Forms.GroupBox
    Friend WithEvents lblDiagnostic As System.Windows.Forms.Label
    Friend WithEvents lblStatutPatient As System.Windows.Forms.Label
    Friend WithEvents lblMainDiag As System.Windows.Forms.Label
    Friend WithEvents lblSubDiag As System.Windows.Forms.Label
    Friend WithEvents lblPersonnalite As System.Windows.Forms.Label
    Friend WithEvents LblSaveID As System.Windows.Forms.Label
    Friend WithEvents lblActif As System.Windows.Forms.Label
    Friend WithEvents GroupBoxConsult As System.Windows.Forms.GroupBox
    Friend WithEvents lblPremConsult As System.Windows.Forms.Label
    Friend WithEvents dtpDatePremConsult As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblOrigine As System.Windows.Forms.Label
    Friend WithEvents cboCodeOrigine As System.Windows.Forms.ComboBox
    Friend WithEvents lblNomOrigine As System.Windows.Forms.Label
    Friend WithEvents txtNomOrigine As System.Windows.Forms.TextBox
    Friend WithEvents lblApproche As System.Windows.Forms.Label
    Friend WithEvents cbo_therapie As System.Windows.Forms.ComboBox
    Friend WithEvents lblMyDiag As System.Windows.Forms.Label
    Friend WithEvents cbo_mydiag As System.Windows.Forms.ComboBox
    Friend WithEvents lblMotif As System.Windows.Forms.Label
    Friend WithEvents txtMotifConsult As System.Windows.Forms.TextBox
    Friend WithEvents lblMotsCles As System.Windows.Forms.Label
    Friend WithEvents txtKeywords As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxIdentite As System.Windows.Forms.GroupBox
    Friend WithEvents lblNom As System.Windows.Forms.Label
    Friend WithEvents txtNom As System.Windows.Forms.TextBox
    Friend WithEvents lblPrenom As System.Windows.Forms.Label
    Friend WithEvents txtPrenom As System.Windows.Forms.TextBox
    Friend WithEvents lblNaiss As System.Windows.Forms.Label
    Friend WithEvents dtpDateNaiss As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSexe As System.Windows.Forms.Label
    Friend WithEvents cboSexe As System.Windows.Forms.ComboBox
    Friend WithEvents lblTel As System.Windows.Forms.Label
    Friend WithEvents TxtTelPort As System.Windows.Forms.TextBox
    Friend WithEvents txtTelFixe As System.Windows.Forms.TextBox
    Friend WithEvents lblMail As System.Windows.Forms.Label
    Friend WithEvents txtEMail As System.Windows.Forms.TextBox
    Friend WithEvents lblAdresse As System.Windows.Forms.Label
    Friend WithEvents txtAdresse1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAdresse2 As System.Windows.Forms.TextBox
    Friend WithEvents lblCP As System.Windows.Forms.Label
    Friend WithEvents mtxtCodePost As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblVille As System.Windows.Forms.Label
    Friend WithEvents txtVille As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripDetail As System.Windows.Forms.ToolStrip
    Friend WithEvents btnPrem As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAvant As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblPosition As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnApres As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNouvelleFiche As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAnnulerFiche As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEnregistrerFiche As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDSM As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnConsultFiche As System.Windows.Forms.ToolStripButton
End Class
