Partial Class ensemble
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ensemble))
        Me.Dataensemble = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Choix_date2 = New System.Windows.Forms.DateTimePicker()
        Me.Choix_date1 = New System.Windows.Forms.DateTimePicker()
        Me.Btn_Tableau = New System.Windows.Forms.RadioButton()
        Me.Btn_Graph = New System.Windows.Forms.RadioButton()
        Me.CHAMP = New System.Windows.Forms.GroupBox()
        Me.ListeChamps = New System.Windows.Forms.CheckedListBox()
        Me.SFDLogTraitement = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.DataGridViewStat = New System.Windows.Forms.DataGridView()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuChart = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripComboYear = New System.Windows.Forms.ToolStripComboBox()
        Me.TraceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComparaisonÀPartirDeLaDateSélectionnéeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.EvolutionDuCAParAnnéeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ParConsultationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParChiffreDaffaireToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSL_TypePaiement = New System.Windows.Forms.ToolStripLabel()
        Me.TSComboTypePaiement = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSL_Recherche = New System.Windows.Forms.ToolStripLabel()
        Me.TSB_quibox = New System.Windows.Forms.ToolStripTextBox()
        Me.TSB_GoSQL = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.solde_patient = New System.Windows.Forms.ToolStripButton()
        Me.MesPatients = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_ExportXLS = New System.Windows.Forms.ToolStripButton()
        Me.TSB_ExportQIF = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonChart = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_dev = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_caisse = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Lab_recherche_nb = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Lab_recherche_recette = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Message = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.TSL_choisirperiode = New System.Windows.Forms.ToolStripLabel()
        Me.TSC_annee = New System.Windows.Forms.ToolStripComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.StatMenu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ConsultationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RépartitionParDateDesNouveauxPatientsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RépartitionDuNombreDabsenttypeDePaiementAbsentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NombreDeConsultationsParPatientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComparerAvecLannéeEnCoursToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiagnosticSurLaxeIDuDSMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagnosticSurLaxeIIDuDSMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagnosticCooccurenceSurLaxeIDuDSMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RépartitionParOrigineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RépartitionParSexeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RépartitionParThérapieouApprocheThérapeutiqueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RépartitionParDiagnosticPersonnaliséhorsDSMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OccurenceDesMotsClefsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ComboBoxStatAn = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProgressBarStat = New System.Windows.Forms.ToolStripProgressBar()
        Me.BtnAbsent = New System.Windows.Forms.TextBox()
        CType(Me.Dataensemble, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CHAMP.SuspendLayout()
        CType(Me.DataGridViewStat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuChart.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        'Dataensemble
        Me.Dataensemble.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dataensemble.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Dataensemble.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.HelpProvider.SetHelpKeyword(Me.Dataensemble, "écritures")
        Me.HelpProvider.SetHelpNavigator(Me.Dataensemble, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.Dataensemble.Location = New System.Drawing.Point(12, 152)
        Me.Dataensemble.Name = "Dataensemble"
        Me.Dataensemble.ReadOnly = True
        Me.Dataensemble.RowHeadersVisible = False
        Me.Dataensemble.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.Dataensemble.RowTemplate.ReadOnly = True
        Me.Dataensemble.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dataensemble.ShowEditingIcon = False
        Me.HelpProvider.SetShowHelp(Me.Dataensemble, True)
        Me.Dataensemble.Size = New System.Drawing.Size(231, 131)
        Me.Dataensemble.TabIndex = 0
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(253, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "à"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "De"
        'Choix_date2
        Me.Choix_date2.Location = New System.Drawing.Point(40, 3)
        Me.Choix_date2.Name = "Choix_date2"
        Me.Choix_date2.Size = New System.Drawing.Size(195, 20)
        Me.Choix_date2.TabIndex = 10
        'Choix_date1
        Me.Choix_date1.Location = New System.Drawing.Point(272, 3)
        Me.Choix_date1.Name = "Choix_date1"
        Me.Choix_date1.Size = New System.Drawing.Size(168, 20)
        Me.Choix_date1.TabIndex = 9
        'Btn_Tableau
        Me.Btn_Tableau.AutoSize = True
        Me.Btn_Tableau.Location = New System.Drawing.Point(92, 331)
        Me.Btn_Tableau.Name = "Btn_Tableau"
        Me.Btn_Tableau.Size = New System.Drawing.Size(64, 17)
        Me.Btn_Tableau.TabIndex = 1
        Me.Btn_Tableau.TabStop = True
        Me.Btn_Tableau.Text = "Tableau"
        Me.Btn_Tableau.UseVisualStyleBackColor = True
        Me.Btn_Tableau.Visible = False
        'Btn_Graph
        Me.Btn_Graph.AutoSize = True
        Me.Btn_Graph.Location = New System.Drawing.Point(12, 326)
        Me.Btn_Graph.Name = "Btn_Graph"
        Me.Btn_Graph.Size = New System.Drawing.Size(74, 17)
        Me.Btn_Graph.TabIndex = 0
        Me.Btn_Graph.TabStop = True
        Me.Btn_Graph.Text = "Graphique"
        Me.Btn_Graph.UseVisualStyleBackColor = True
        Me.Btn_Graph.Visible = False
        'CHAMP
        Me.CHAMP.BackColor = System.Drawing.SystemColors.Control
        Me.CHAMP.Controls.Add(Me.ListeChamps)
        Me.CHAMP.Location = New System.Drawing.Point(29, 376)
        Me.CHAMP.Margin = New System.Windows.Forms.Padding(4)
        Me.CHAMP.Name = "CHAMP"
        Me.CHAMP.Size = New System.Drawing.Size(100, 83)
        Me.CHAMP.TabIndex = 7
        Me.CHAMP.TabStop = False
        Me.CHAMP.Text = "Champ visibles :"
        'ListeChamps
        Me.ListeChamps.FormattingEnabled = True
        Me.ListeChamps.Location = New System.Drawing.Point(6, 16)
        Me.ListeChamps.Name = "ListeChamps"
        Me.ListeChamps.Size = New System.Drawing.Size(86, 49)
        Me.ListeChamps.TabIndex = 8
        'DataGridViewStat
        Me.DataGridViewStat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewStat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HelpProvider.SetHelpKeyword(Me.DataGridViewStat, "statistiques")
        Me.HelpProvider.SetHelpNavigator(Me.DataGridViewStat, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.DataGridViewStat.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewStat.Name = "DataGridViewStat"
        Me.HelpProvider.SetShowHelp(Me.DataGridViewStat, True)
        Me.DataGridViewStat.Size = New System.Drawing.Size(284, 264)
        Me.DataGridViewStat.TabIndex = 0
        'Chart1
        ChartArea2.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Me.Chart1.ContextMenuStrip = Me.ContextMenuChart
        Me.HelpProvider.SetHelpKeyword(Me.Chart1, "Vues graphiques")
        Me.HelpProvider.SetHelpNavigator(Me.Chart1, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Legend2.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend2)
        Me.Chart1.Location = New System.Drawing.Point(228, 300)
        Me.Chart1.Name = "Chart1"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chart1.Series.Add(Series2)
        Me.HelpProvider.SetShowHelp(Me.Chart1, True)
        Me.Chart1.Size = New System.Drawing.Size(176, 129)
        Me.Chart1.TabIndex = 31
        Me.Chart1.Text = "Chart1"
        'ContextMenuChart
        Me.ContextMenuChart.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboYear, Me.TraceToolStripMenuItem, Me.ComparaisonÀPartirDeLaDateSélectionnéeToolStripMenuItem, Me.ToolStripMenuItem4, Me.EvolutionDuCAParAnnéeToolStripMenuItem, Me.ToolStripMenuItem2, Me.ParConsultationToolStripMenuItem, Me.ParChiffreDaffaireToolStripMenuItem, Me.ToolStripMenuItem5, Me.ClearToolStripMenuItem})
        Me.ContextMenuChart.Name = "ContextMenuChart"
        Me.ContextMenuChart.Size = New System.Drawing.Size(309, 181)
        'ToolStripComboYear
        Me.ToolStripComboYear.Name = "ToolStripComboYear"
        Me.ToolStripComboYear.Size = New System.Drawing.Size(121, 23)
        'TraceToolStripMenuItem
        Me.TraceToolStripMenuItem.Name = "TraceToolStripMenuItem"
        Me.TraceToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.TraceToolStripMenuItem.Text = "Trace"
        'ComparaisonÀPartirDeLaDateSélectionnéeToolStripMenuItem
        Me.ComparaisonÀPartirDeLaDateSélectionnéeToolStripMenuItem.Name = "ComparaisonÀPartirDeLaDateSélectionnéeToolStripMenuItem"
        Me.ComparaisonÀPartirDeLaDateSélectionnéeToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.ComparaisonÀPartirDeLaDateSélectionnéeToolStripMenuItem.Text = "Comparaison à partir de la date sélectionnée"
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(305, 6)
        'EvolutionDuCAParAnnéeToolStripMenuItem
        Me.EvolutionDuCAParAnnéeToolStripMenuItem.Name = "EvolutionDuCAParAnnéeToolStripMenuItem"
        Me.EvolutionDuCAParAnnéeToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.EvolutionDuCAParAnnéeToolStripMenuItem.Text = "Evolution du C.A. par année"
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(305, 6)
        'ParConsultationToolStripMenuItem
        Me.ParConsultationToolStripMenuItem.Name = "ParConsultationToolStripMenuItem"
        Me.ParConsultationToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.ParConsultationToolStripMenuItem.Text = "Par consultation"
        'ParChiffreDaffaireToolStripMenuItem
        Me.ParChiffreDaffaireToolStripMenuItem.Name = "ParChiffreDaffaireToolStripMenuItem"
        Me.ParChiffreDaffaireToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.ParChiffreDaffaireToolStripMenuItem.Text = "Par chiffre d'affaire"
        'ToolStripMenuItem5
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(305, 6)
        'ClearToolStripMenuItem
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.ClearToolStripMenuItem.Text = "Efface les données du graphique"
        'ToolStrip1
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSL_TypePaiement, Me.TSComboTypePaiement, Me.ToolStripButton1, Me.ToolStripSeparator3, Me.TSL_Recherche, Me.TSB_quibox, Me.TSB_GoSQL, Me.ToolStripSeparator4, Me.ToolStripButton2, Me.solde_patient, Me.MesPatients, Me.ToolStripSeparator1, Me.TSB_ExportXLS, Me.TSB_ExportQIF, Me.ToolStripButton3, Me.ToolStripSeparator5, Me.ToolStripButton6, Me.ToolStripButtonChart, Me.ToolStripButton8, Me.ToolStripSeparator8, Me.ToolStripButton_dev, Me.ToolStripButton_caisse})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(1109, 25)
        Me.ToolStrip1.TabIndex = 22
        Me.ToolStrip1.Text = "ToolStrip1"
        'TSL_TypePaiement
        Me.TSL_TypePaiement.Name = "TSL_TypePaiement"
        Me.TSL_TypePaiement.Size = New System.Drawing.Size(107, 22)
        Me.TSL_TypePaiement.Text = "Type de Paiement :"
        'TSComboTypePaiement
        Me.TSComboTypePaiement.Name = "TSComboTypePaiement"
        Me.TSComboTypePaiement.Size = New System.Drawing.Size(121, 25)
        'ToolStripButton1
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Actualiser"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        'TSL_Recherche
        Me.TSL_Recherche.Name = "TSL_Recherche"
        Me.TSL_Recherche.Size = New System.Drawing.Size(220, 22)
        Me.TSL_Recherche.Text = "Rechercher les écritures pour ce patient :"
        'TSB_quibox
        Me.TSB_quibox.Name = "TSB_quibox"
        Me.TSB_quibox.Size = New System.Drawing.Size(100, 25)
        'TSB_GoSQL
        Me.TSB_GoSQL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_GoSQL.Image = CType(resources.GetObject("TSB_GoSQL.Image"), System.Drawing.Image)
        Me.TSB_GoSQL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_GoSQL.Name = "TSB_GoSQL"
        Me.TSB_GoSQL.Size = New System.Drawing.Size(23, 22)
        Me.TSB_GoSQL.Text = "Actualiser"
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        'ToolStripButton2
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "Création du tableau globale des encaissements"
        'solde_patient
        Me.solde_patient.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.solde_patient.Image = CType(resources.GetObject("solde_patient.Image"), System.Drawing.Image)
        Me.solde_patient.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.solde_patient.Name = "solde_patient"
        Me.solde_patient.Size = New System.Drawing.Size(23, 22)
        Me.solde_patient.Text = "Solde pour chaque patient filtré"
        'MesPatients
        Me.MesPatients.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MesPatients.Image = CType(resources.GetObject("MesPatients.Image"), System.Drawing.Image)
        Me.MesPatients.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MesPatients.Name = "MesPatients"
        Me.MesPatients.Size = New System.Drawing.Size(23, 22)
        Me.MesPatients.Text = "Liste de mes patients"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        'TSB_ExportXLS
        Me.TSB_ExportXLS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_ExportXLS.Image = CType(resources.GetObject("TSB_ExportXLS.Image"), System.Drawing.Image)
        Me.TSB_ExportXLS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_ExportXLS.Name = "TSB_ExportXLS"
        Me.TSB_ExportXLS.Size = New System.Drawing.Size(23, 22)
        Me.TSB_ExportXLS.Text = "Exportation du tableau affiché"
        'TSB_ExportQIF
        Me.TSB_ExportQIF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_ExportQIF.Image = CType(resources.GetObject("TSB_ExportQIF.Image"), System.Drawing.Image)
        Me.TSB_ExportQIF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_ExportQIF.Name = "TSB_ExportQIF"
        Me.TSB_ExportQIF.Size = New System.Drawing.Size(23, 22)
        Me.TSB_ExportQIF.Text = "Exportation, remise de chèques"
        'ToolStripButton3
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.ToolTipText = "Ouvrir le dossier des remises de chèques"
        'ToolStripSeparator5
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        'ToolStripButton6
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Text = "Nouveaux patients"
        'ToolStripButtonChart
        Me.ToolStripButtonChart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonChart.Image = CType(resources.GetObject("ToolStripButtonChart.Image"), System.Drawing.Image)
        Me.ToolStripButtonChart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonChart.Name = "ToolStripButtonChart"
        Me.ToolStripButtonChart.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonChart.Text = "Evolution du C.A. / an"
        'ToolStripButton8
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton8.Text = "Répartition des patients de ce cabinet"
        'ToolStripSeparator8
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        'ToolStripButton_dev
        Me.ToolStripButton_dev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_dev.Image = CType(resources.GetObject("ToolStripButton_dev.Image"), System.Drawing.Image)
        Me.ToolStripButton_dev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_dev.Name = "ToolStripButton_dev"
        Me.ToolStripButton_dev.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_dev.Text = "Tableau des encaissements (DEV)"
        'ToolStripButton_caisse
        Me.ToolStripButton_caisse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_caisse.Image = CType(resources.GetObject("ToolStripButton_caisse.Image"), System.Drawing.Image)
        Me.ToolStripButton_caisse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_caisse.Name = "ToolStripButton_caisse"
        Me.ToolStripButton_caisse.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_caisse.Text = "Affiche la caisse à reporter dans la comptabilité"
        'StatusStrip1
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.Lab_recherche_nb, Me.Lab_recherche_recette, Me.ToolStripStatusLabel3, Me.Message})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 520)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1109, 22)
        Me.StatusStrip1.TabIndex = 26
        Me.StatusStrip1.Text = "StatusStrip1"
        'ToolStripProgressBar1
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        'Lab_recherche_nb
        Me.Lab_recherche_nb.Name = "Lab_recherche_nb"
        Me.Lab_recherche_nb.Size = New System.Drawing.Size(120, 17)
        Me.Lab_recherche_nb.Text = "ToolStripStatusLabel1"
        'Lab_recherche_recette
        Me.Lab_recherche_recette.Name = "Lab_recherche_recette"
        Me.Lab_recherche_recette.Size = New System.Drawing.Size(120, 17)
        Me.Lab_recherche_recette.Text = "ToolStripStatusLabel2"
        'ToolStripStatusLabel3
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(752, 17)
        Me.ToolStripStatusLabel3.Spring = True
        'Message
        Me.Message.Name = "Message"
        Me.Message.Size = New System.Drawing.Size(0, 17)
        'ToolStrip2
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSL_choisirperiode, Me.TSC_annee})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(1109, 25)
        Me.ToolStrip2.TabIndex = 27
        Me.ToolStrip2.Text = "ToolStrip2"
        'TSL_choisirperiode
        Me.TSL_choisirperiode.Name = "TSL_choisirperiode"
        Me.TSL_choisirperiode.Size = New System.Drawing.Size(113, 22)
        Me.TSL_choisirperiode.Text = "Chosir une période :"
        'TSC_annee
        Me.TSC_annee.Name = "TSC_annee"
        Me.TSC_annee.Size = New System.Drawing.Size(150, 25)
        Me.TSC_annee.Text = " "
        'Panel1
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Choix_date2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Choix_date1)
        Me.Panel1.Location = New System.Drawing.Point(268, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(476, 23)
        Me.Panel1.TabIndex = 28
        'SplitContainer1
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(511, 117)
        Me.SplitContainer1.Name = "SplitContainer1"
        'SplitContainer1.Panel1
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnAbsent)
        'SplitContainer1.Panel2
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridViewStat)
        Me.SplitContainer1.Size = New System.Drawing.Size(499, 264)
        Me.SplitContainer1.SplitterDistance = 211
        Me.SplitContainer1.TabIndex = 30
        'ToolStrip3
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatMenu, Me.ToolStripLabel1, Me.ComboBoxStatAn, Me.ToolStripSeparator7, Me.ProgressBarStat})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(211, 27)
        Me.ToolStrip3.TabIndex = 13
        Me.ToolStrip3.Text = "ToolStrip3"
        'StatMenu
        Me.StatMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.StatMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultationsToolStripMenuItem, Me.RépartitionParDateDesNouveauxPatientsToolStripMenuItem, Me.RépartitionDuNombreDabsenttypeDePaiementAbsentToolStripMenuItem, Me.NombreDeConsultationsParPatientToolStripMenuItem, Me.ComparerAvecLannéeEnCoursToolStripMenuItem, Me.ToolStripMenuItem3, Me.DiagnosticSurLaxeIDuDSMToolStripMenuItem, Me.DiagnosticSurLaxeIIDuDSMToolStripMenuItem, Me.DiagnosticCooccurenceSurLaxeIDuDSMToolStripMenuItem, Me.ToolStripMenuItem1, Me.RépartitionParOrigineToolStripMenuItem, Me.RépartitionParSexeToolStripMenuItem, Me.RépartitionParThérapieouApprocheThérapeutiqueToolStripMenuItem, Me.RépartitionParDiagnosticPersonnaliséhorsDSMToolStripMenuItem, Me.OccurenceDesMotsClefsToolStripMenuItem})
        Me.StatMenu.Image = CType(resources.GetObject("StatMenu.Image"), System.Drawing.Image)
        Me.StatMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StatMenu.Name = "StatMenu"
        Me.StatMenu.Size = New System.Drawing.Size(29, 24)
        Me.StatMenu.Text = "Répartitions"
        Me.StatMenu.ToolTipText = "Affiche les statistiques disponibles"
        'ConsultationsToolStripMenuItem
        Me.ConsultationsToolStripMenuItem.Name = "ConsultationsToolStripMenuItem"
        Me.ConsultationsToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.ConsultationsToolStripMenuItem.Text = "Réparition du nombre de consultations réalisées"
        'RépartitionParDateDesNouveauxPatientsToolStripMenuItem
        Me.RépartitionParDateDesNouveauxPatientsToolStripMenuItem.Name = "RépartitionParDateDesNouveauxPatientsToolStripMenuItem"
        Me.RépartitionParDateDesNouveauxPatientsToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.RépartitionParDateDesNouveauxPatientsToolStripMenuItem.Text = "Répartition par date des nouveaux patients"
        'RépartitionDuNombreDabsenttypeDePaiementAbsentToolStripMenuItem
        Me.RépartitionDuNombreDabsenttypeDePaiementAbsentToolStripMenuItem.Name = "RépartitionDuNombreDabsenttypeDePaiementAbsentToolStripMenuItem"
        Me.RépartitionDuNombreDabsenttypeDePaiementAbsentToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.RépartitionDuNombreDabsenttypeDePaiementAbsentToolStripMenuItem.Text = "Répartition du nombre d'absent (Case à cocher)"
        'NombreDeConsultationsParPatientToolStripMenuItem
        Me.NombreDeConsultationsParPatientToolStripMenuItem.Name = "NombreDeConsultationsParPatientToolStripMenuItem"
        Me.NombreDeConsultationsParPatientToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.NombreDeConsultationsParPatientToolStripMenuItem.Text = "Nombre de consultations par patient"
        'ComparerAvecLannéeEnCoursToolStripMenuItem
        Me.ComparerAvecLannéeEnCoursToolStripMenuItem.Checked = True
        Me.ComparerAvecLannéeEnCoursToolStripMenuItem.CheckOnClick = True
        Me.ComparerAvecLannéeEnCoursToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ComparerAvecLannéeEnCoursToolStripMenuItem.Name = "ComparerAvecLannéeEnCoursToolStripMenuItem"
        Me.ComparerAvecLannéeEnCoursToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.ComparerAvecLannéeEnCoursToolStripMenuItem.Text = "Comparer avec l'année en cours"
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(383, 6)
        'DiagnosticSurLaxeIDuDSMToolStripMenuItem
        Me.DiagnosticSurLaxeIDuDSMToolStripMenuItem.Image = My.Resources.Resources.help2
        Me.DiagnosticSurLaxeIDuDSMToolStripMenuItem.Name = "DiagnosticSurLaxeIDuDSMToolStripMenuItem"
        Me.DiagnosticSurLaxeIDuDSMToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.DiagnosticSurLaxeIDuDSMToolStripMenuItem.Text = "Trouble psychiatrique principal"
        'DiagnosticSurLaxeIIDuDSMToolStripMenuItem
        Me.DiagnosticSurLaxeIIDuDSMToolStripMenuItem.Image = My.Resources.Resources.help2
        Me.DiagnosticSurLaxeIIDuDSMToolStripMenuItem.Name = "DiagnosticSurLaxeIIDuDSMToolStripMenuItem"
        Me.DiagnosticSurLaxeIIDuDSMToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.DiagnosticSurLaxeIIDuDSMToolStripMenuItem.Text = "Trouble de la personnalité / Autres"
        'DiagnosticCooccurenceSurLaxeIDuDSMToolStripMenuItem
        Me.DiagnosticCooccurenceSurLaxeIDuDSMToolStripMenuItem.Image = My.Resources.Resources.help2
        Me.DiagnosticCooccurenceSurLaxeIDuDSMToolStripMenuItem.Name = "DiagnosticCooccurenceSurLaxeIDuDSMToolStripMenuItem"
        Me.DiagnosticCooccurenceSurLaxeIDuDSMToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.DiagnosticCooccurenceSurLaxeIDuDSMToolStripMenuItem.Text = "Comorbidité"
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(383, 6)
        'RépartitionParOrigineToolStripMenuItem
        Me.RépartitionParOrigineToolStripMenuItem.Name = "RépartitionParOrigineToolStripMenuItem"
        Me.RépartitionParOrigineToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.RépartitionParOrigineToolStripMenuItem.Text = "Répartition par origine"
        'RépartitionParSexeToolStripMenuItem
        Me.RépartitionParSexeToolStripMenuItem.Name = "RépartitionParSexeToolStripMenuItem"
        Me.RépartitionParSexeToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.RépartitionParSexeToolStripMenuItem.Text = "Répartition par sexe"
        'RépartitionParThérapieouApprocheThérapeutiqueToolStripMenuItem
        Me.RépartitionParThérapieouApprocheThérapeutiqueToolStripMenuItem.Name = "RépartitionParThérapieouApprocheThérapeutiqueToolStripMenuItem"
        Me.RépartitionParThérapieouApprocheThérapeutiqueToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.RépartitionParThérapieouApprocheThérapeutiqueToolStripMenuItem.Text = "Répartition par Thérapie (ou approche thérapeutique)"
        'RépartitionParDiagnosticPersonnaliséhorsDSMToolStripMenuItem
        Me.RépartitionParDiagnosticPersonnaliséhorsDSMToolStripMenuItem.Name = "RépartitionParDiagnosticPersonnaliséhorsDSMToolStripMenuItem"
        Me.RépartitionParDiagnosticPersonnaliséhorsDSMToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.RépartitionParDiagnosticPersonnaliséhorsDSMToolStripMenuItem.Text = "Répartition par Diagnostic personnalisé (hors DSM)"
        'OccurenceDesMotsClefsToolStripMenuItem
        Me.OccurenceDesMotsClefsToolStripMenuItem.Name = "OccurenceDesMotsClefsToolStripMenuItem"
        Me.OccurenceDesMotsClefsToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.OccurenceDesMotsClefsToolStripMenuItem.Text = "Occurence des mots-clefs"
        'ToolStripLabel1
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(161, 15)
        Me.ToolStripLabel1.Text = "Choisir la période à partir de :"
        'ComboBoxStatAn
        Me.ComboBoxStatAn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboBoxStatAn.Name = "ComboBoxStatAn"
        Me.ComboBoxStatAn.Size = New System.Drawing.Size(121, 23)
        'ToolStripSeparator7
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        'ProgressBarStat
        Me.ProgressBarStat.Name = "ProgressBarStat"
        Me.ProgressBarStat.Size = New System.Drawing.Size(100, 22)
        'BtnAbsent
        Me.BtnAbsent.Location = New System.Drawing.Point(12, 28)
        Me.BtnAbsent.Multiline = True
        Me.BtnAbsent.Name = "BtnAbsent"
        Me.BtnAbsent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BtnAbsent.Size = New System.Drawing.Size(290, 133)
        Me.BtnAbsent.TabIndex = 0
        'ensemble
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1109, 542)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.Btn_Graph)
        Me.Controls.Add(Me.Btn_Tableau)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.CHAMP)
        Me.Controls.Add(Me.Dataensemble)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "ensemble"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.Dataensemble, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CHAMP.ResumeLayout(False)
        CType(Me.DataGridViewStat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuChart.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
