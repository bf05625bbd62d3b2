<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Search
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Search))
        Me.Btn_Search = New System.Windows.Forms.Button()
        Me.debug_dgv = New System.Windows.Forms.DataGridView()
        Me.debug_container = New System.Windows.Forms.ToolStripContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.debug_label = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.debug_sqlBox = New System.Windows.Forms.ToolStripTextBox()
        Me.debug_btnGo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.filtrechk_byDiagnostic = New System.Windows.Forms.CheckBox()
        Me.filtrechk_bytherapie = New System.Windows.Forms.CheckBox()
        Me.filtrechk_byOrigine = New System.Windows.Forms.CheckBox()
        Me.filtrelbl_Origines = New System.Windows.Forms.Label()
        Me.filtrecbo_origines = New System.Windows.Forms.ComboBox()
        Me.filtrecbo_diagnostic = New System.Windows.Forms.ComboBox()
        Me.filtrelbl_mydiag = New System.Windows.Forms.Label()
        Me.filtrecbo_therapie = New System.Windows.Forms.ComboBox()
        Me.filtrelbl_therapie = New System.Windows.Forms.Label()
        Me.filtrechk_inactifs = New System.Windows.Forms.CheckBox()
        Me.filtrechk_actif = New System.Windows.Forms.CheckBox()
        Me.filtrechk_analyse = New System.Windows.Forms.CheckBox()
        Me.filtrechk_anamnese = New System.Windows.Forms.CheckBox()
        Me.textSearched = New System.Windows.Forms.TextBox()
        Me.filtrechk_search = New System.Windows.Forms.CheckBox()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.label_preview = New System.Windows.Forms.ToolStripStatusLabel()
        Me.label2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_ville = New System.Windows.Forms.TextBox()
        Me.txt_codepostal = New System.Windows.Forms.TextBox()
        Me.txt_prenom = New System.Windows.Forms.TextBox()
        Me.txt_nom = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        CType(Me.debug_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.debug_container.BottomToolStripPanel.SuspendLayout()
        Me.debug_container.ContentPanel.SuspendLayout()
        Me.debug_container.TopToolStripPanel.SuspendLayout()
        Me.debug_container.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_Search
        '
        Me.Btn_Search.Location = New System.Drawing.Point(12, 273)
        Me.Btn_Search.Name = "Btn_Search"
        Me.Btn_Search.Size = New System.Drawing.Size(641, 36)
        Me.Btn_Search.TabIndex = 1
        Me.Btn_Search.Text = "Afficher les résultats de la recherche"
        Me.Btn_Search.UseVisualStyleBackColor = True
        '
        'debug_dgv
        '
        Me.debug_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.debug_dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.debug_dgv.Location = New System.Drawing.Point(0, 0)
        Me.debug_dgv.Name = "debug_dgv"
        Me.debug_dgv.Size = New System.Drawing.Size(955, 79)
        Me.debug_dgv.TabIndex = 2
        '
        'debug_container
        '
        '
        'debug_container.BottomToolStripPanel
        '
        Me.debug_container.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'debug_container.ContentPanel
        '
        Me.debug_container.ContentPanel.Controls.Add(Me.debug_dgv)
        Me.debug_container.ContentPanel.Size = New System.Drawing.Size(955, 79)
        Me.debug_container.Location = New System.Drawing.Point(12, 338)
        Me.debug_container.Name = "debug_container"
        Me.debug_container.Size = New System.Drawing.Size(955, 126)
        Me.debug_container.TabIndex = 3
        Me.debug_container.Text = "ToolStripContainer1"
        '
        'debug_container.TopToolStripPanel
        '
        Me.debug_container.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.debug_label})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(955, 22)
        Me.StatusStrip1.TabIndex = 0
        '
        'debug_label
        '
        Me.debug_label.Name = "debug_label"
        Me.debug_label.Size = New System.Drawing.Size(121, 17)
        Me.debug_label.Text = "ToolStripStatusLabel1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.debug_sqlBox, Me.debug_btnGo, Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(683, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'debug_sqlBox
        '
        Me.debug_sqlBox.AutoCompleteCustomSource.AddRange(New String() {"select nom,dateconsult from consultationnew as C, patientnew as P where c.ty" & _
        "pepaie='NP' and TarifConsult>0", resources.GetString("debug_sqlBox.AutoCompleteCustomSource"), "select count(*) from consultationnew where typeconsultation is null", "select count(*) from consultationnew where honoraires is null", "select nom, consultationnew.typeconsultation, consultationnew.dateconsult from p" & _
        "atientnew, consultationnew where consultationnew.typeconsultation=0 and consulta" & _
        "tionnew.patientid=patientnew.patientid", "select sum(tarifconsult) from consultationnew where typepaie='NP'", "update consultationnew set tarifconsult=0 where typepaie='NP'", "update consultationnew set typepaie='NO' where tarifconsult=0 and honoraires=0", "update consultationnew set typepaie='ES' where typepaie='AU' and year(DateCo" & _
        "nsult) = 2015 (reverse caisse)"})
        Me.debug_sqlBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.debug_sqlBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.debug_sqlBox.Name = "debug_sqlBox"
        Me.debug_sqlBox.Size = New System.Drawing.Size(600, 25)
        '
        'debug_btnGo
        '
        Me.debug_btnGo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.debug_btnGo.Image = CType(resources.GetObject("debug_btnGo.Image"), System.Drawing.Image)
        Me.debug_btnGo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.debug_btnGo.Name = "debug_btnGo"
        Me.debug_btnGo.Size = New System.Drawing.Size(23, 22)
        Me.debug_btnGo.Text = "ToolStripButton1"
        Me.debug_btnGo.ToolTipText = "Exécuter la requête (READ)"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Bdd.version8 Checking"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        Me.ToolStripButton2.ToolTipText = "Update SQL"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.filtrechk_byDiagnostic)
        Me.GroupBox1.Controls.Add(Me.filtrechk_bytherapie)
        Me.GroupBox1.Controls.Add(Me.filtrechk_byOrigine)
        Me.GroupBox1.Controls.Add(Me.filtrelbl_Origines)
        Me.GroupBox1.Controls.Add(Me.filtrecbo_origines)
        Me.GroupBox1.Controls.Add(Me.filtrecbo_diagnostic)
        Me.GroupBox1.Controls.Add(Me.filtrelbl_mydiag)
        Me.GroupBox1.Controls.Add(Me.filtrecbo_therapie)
        Me.GroupBox1.Controls.Add(Me.filtrelbl_therapie)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(372, 121)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Recherche selon des éléments du dossier"
        '
        'filtrechk_byDiagnostic
        '
        Me.filtrechk_byDiagnostic.AutoSize = True
        Me.filtrechk_byDiagnostic.Location = New System.Drawing.Point(17, 76)
        Me.filtrechk_byDiagnostic.Name = "filtrechk_byDiagnostic"
        Me.filtrechk_byDiagnostic.Size = New System.Drawing.Size(15, 14)
        Me.filtrechk_byDiagnostic.TabIndex = 58
        Me.filtrechk_byDiagnostic.UseVisualStyleBackColor = True
        '
        'filtrechk_bytherapie
        '
        Me.filtrechk_bytherapie.AutoSize = True
        Me.filtrechk_bytherapie.Location = New System.Drawing.Point(17, 50)
        Me.filtrechk_bytherapie.Name = "filtrechk_bytherapie"
        Me.filtrechk_bytherapie.Size = New System.Drawing.Size(15, 14)
        Me.filtrechk_bytherapie.TabIndex = 57
        Me.filtrechk_bytherapie.UseVisualStyleBackColor = True
        '
        'filtrechk_byOrigine
        '
        Me.filtrechk_byOrigine.AutoSize = True
        Me.filtrechk_byOrigine.Location = New System.Drawing.Point(17, 24)
        Me.filtrechk_byOrigine.Name = "filtrechk_byOrigine"
        Me.filtrechk_byOrigine.Size = New System.Drawing.Size(15, 14)
        Me.filtrechk_byOrigine.TabIndex = 56
        Me.filtrechk_byOrigine.UseVisualStyleBackColor = True
        '
        'filtrelbl_Origines
        '
        Me.filtrelbl_Origines.AutoSize = True
        Me.filtrelbl_Origines.Location = New System.Drawing.Point(33, 25)
        Me.filtrelbl_Origines.Name = "filtrelbl_Origines"
        Me.filtrelbl_Origines.Size = New System.Drawing.Size(87, 13)
        Me.filtrelbl_Origines.TabIndex = 54
        Me.filtrelbl_Origines.Text = "Filtré par origine :"
        '
        'filtrecbo_origines
        '
        Me.filtrecbo_origines.FormattingEnabled = True
        Me.filtrecbo_origines.Location = New System.Drawing.Point(139, 20)
        Me.filtrecbo_origines.Name = "filtrecbo_origines"
        Me.filtrecbo_origines.Size = New System.Drawing.Size(222, 21)
        Me.filtrecbo_origines.TabIndex = 55
        '
        'filtrecbo_diagnostic
        '
        Me.filtrecbo_diagnostic.FormattingEnabled = True
        Me.filtrecbo_diagnostic.Location = New System.Drawing.Point(139, 73)
        Me.filtrecbo_diagnostic.Name = "filtrecbo_diagnostic"
        Me.filtrecbo_diagnostic.Size = New System.Drawing.Size(222, 21)
        Me.filtrecbo_diagnostic.TabIndex = 53
        '
        'filtrelbl_mydiag
        '
        Me.filtrelbl_mydiag.AutoSize = True
        Me.filtrelbl_mydiag.Location = New System.Drawing.Point(33, 76)
        Me.filtrelbl_mydiag.Name = "filtrelbl_mydiag"
        Me.filtrelbl_mydiag.Size = New System.Drawing.Size(104, 13)
        Me.filtrelbl_mydiag.TabIndex = 52
        Me.filtrelbl_mydiag.Text = "Filtré par diagnostic :"
        '
        'filtrecbo_therapie
        '
        Me.filtrecbo_therapie.FormattingEnabled = True
        Me.filtrecbo_therapie.Location = New System.Drawing.Point(139, 47)
        Me.filtrecbo_therapie.Name = "filtrecbo_therapie"
        Me.filtrecbo_therapie.Size = New System.Drawing.Size(222, 21)
        Me.filtrecbo_therapie.TabIndex = 51
        '
        'filtrelbl_therapie
        '
        Me.filtrelbl_therapie.AutoSize = True
        Me.filtrelbl_therapie.Location = New System.Drawing.Point(33, 51)
        Me.filtrelbl_therapie.Name = "filtrelbl_therapie"
        Me.filtrelbl_therapie.Size = New System.Drawing.Size(94, 13)
        Me.filtrelbl_therapie.TabIndex = 50
        Me.filtrelbl_therapie.Text = "Filtré par thérapie :"
        '
        'filtrechk_inactifs
        '
        Me.filtrechk_inactifs.AutoSize = True
        Me.filtrechk_inactifs.Location = New System.Drawing.Point(401, 151)
        Me.filtrechk_inactifs.Name = "filtrechk_inactifs"
        Me.filtrechk_inactifs.Size = New System.Drawing.Size(100, 17)
        Me.filtrechk_inactifs.TabIndex = 66
        Me.filtrechk_inactifs.Text = "Dossiers fermés"
        Me.filtrechk_inactifs.UseVisualStyleBackColor = True
        '
        'filtrechk_actif
        '
        Me.filtrechk_actif.AutoSize = True
        Me.filtrechk_actif.Location = New System.Drawing.Point(401, 174)
        Me.filtrechk_actif.Name = "filtrechk_actif"
        Me.filtrechk_actif.Size = New System.Drawing.Size(87, 17)
        Me.filtrechk_actif.TabIndex = 59
        Me.filtrechk_actif.Text = "En file active"
        Me.filtrechk_actif.UseVisualStyleBackColor = True
        '
        'filtrechk_analyse
        '
        Me.filtrechk_analyse.AutoSize = True
        Me.filtrechk_analyse.Location = New System.Drawing.Point(11, 88)
        Me.filtrechk_analyse.Name = "filtrechk_analyse"
        Me.filtrechk_analyse.Size = New System.Drawing.Size(217, 17)
        Me.filtrechk_analyse.TabIndex = 65
        Me.filtrechk_analyse.Text = "Rechercher dans l'analyse synchronique"
        Me.filtrechk_analyse.UseVisualStyleBackColor = True
        '
        'filtrechk_anamnese
        '
        Me.filtrechk_anamnese.AutoSize = True
        Me.filtrechk_anamnese.Location = New System.Drawing.Point(11, 68)
        Me.filtrechk_anamnese.Name = "filtrechk_anamnese"
        Me.filtrechk_anamnese.Size = New System.Drawing.Size(167, 17)
        Me.filtrechk_anamnese.TabIndex = 64
        Me.filtrechk_anamnese.Text = "Rechercher dans  l'anamnèse"
        Me.filtrechk_anamnese.UseVisualStyleBackColor = True
        '
        'textSearched
        '
        Me.textSearched.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.textSearched.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.textSearched.Location = New System.Drawing.Point(11, 21)
        Me.textSearched.Name = "textSearched"
        Me.textSearched.Size = New System.Drawing.Size(232, 20)
        Me.textSearched.TabIndex = 61
        '
        'filtrechk_search
        '
        Me.filtrechk_search.AutoSize = True
        Me.filtrechk_search.Location = New System.Drawing.Point(11, 47)
        Me.filtrechk_search.Name = "filtrechk_search"
        Me.filtrechk_search.Size = New System.Drawing.Size(171, 17)
        Me.filtrechk_search.TabIndex = 63
        Me.filtrechk_search.Text = "Recherche dans les mots clefs"
        Me.filtrechk_search.UseVisualStyleBackColor = True
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.label_preview, Me.label2})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 323)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(663, 22)
        Me.StatusStrip2.TabIndex = 7
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'label_preview
        '
        Me.label_preview.Name = "label_preview"
        Me.label_preview.Size = New System.Drawing.Size(121, 17)
        Me.label_preview.Text = "ToolStripStatusLabel1"
        '
        'label2
        '
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(121, 17)
        Me.label2.Text = "ToolStripStatusLabel1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txt_ville)
        Me.GroupBox2.Controls.Add(Me.txt_codepostal)
        Me.GroupBox2.Controls.Add(Me.txt_prenom)
        Me.GroupBox2.Controls.Add(Me.txt_nom)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 151)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(372, 106)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Champs administratifs"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(164, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Ville :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Code postal :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Prénom :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Nom :"
        '
        'txt_ville
        '
        Me.txt_ville.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txt_ville.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txt_ville.Location = New System.Drawing.Point(201, 71)
        Me.txt_ville.Name = "txt_ville"
        Me.txt_ville.Size = New System.Drawing.Size(158, 20)
        Me.txt_ville.TabIndex = 3
        '
        'txt_codepostal
        '
        Me.txt_codepostal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txt_codepostal.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txt_codepostal.Location = New System.Drawing.Point(82, 71)
        Me.txt_codepostal.Name = "txt_codepostal"
        Me.txt_codepostal.Size = New System.Drawing.Size(65, 20)
        Me.txt_codepostal.TabIndex = 2
        '
        'txt_prenom
        '
        Me.txt_prenom.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txt_prenom.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txt_prenom.Location = New System.Drawing.Point(62, 45)
        Me.txt_prenom.Name = "txt_prenom"
        Me.txt_prenom.Size = New System.Drawing.Size(297, 20)
        Me.txt_prenom.TabIndex = 1
        '
        'txt_nom
        '
        Me.txt_nom.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txt_nom.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txt_nom.Location = New System.Drawing.Point(62, 19)
        Me.txt_nom.Name = "txt_nom"
        Me.txt_nom.Size = New System.Drawing.Size(297, 20)
        Me.txt_nom.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.textSearched)
        Me.GroupBox3.Controls.Add(Me.filtrechk_analyse)
        Me.GroupBox3.Controls.Add(Me.filtrechk_anamnese)
        Me.GroupBox3.Controls.Add(Me.filtrechk_search)
        Me.GroupBox3.Location = New System.Drawing.Point(390, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(266, 121)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Rechercher un texte"
        '
        'Search
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(663, 345)
        Me.Controls.Add(Me.filtrechk_actif)
        Me.Controls.Add(Me.filtrechk_inactifs)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.debug_container)
        Me.Controls.Add(Me.Btn_Search)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Search"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recherche avancée"
        Me.TopMost = True
        CType(Me.debug_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.debug_container.BottomToolStripPanel.ResumeLayout(False)
        Me.debug_container.BottomToolStripPanel.PerformLayout()
        Me.debug_container.ContentPanel.ResumeLayout(False)
        Me.debug_container.TopToolStripPanel.ResumeLayout(False)
        Me.debug_container.TopToolStripPanel.PerformLayout()
        Me.debug_container.ResumeLayout(False)
        Me.debug_container.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Btn_Search As System.Windows.Forms.Button
    Friend WithEvents debug_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents debug_container As System.Windows.Forms.ToolStripContainer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents debug_label As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents debug_sqlBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents debug_btnGo As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents filtrechk_byDiagnostic As System.Windows.Forms.CheckBox
    Friend WithEvents filtrechk_bytherapie As System.Windows.Forms.CheckBox
    Friend WithEvents filtrechk_byOrigine As System.Windows.Forms.CheckBox
    Friend WithEvents filtrelbl_Origines As System.Windows.Forms.Label
    Friend WithEvents filtrecbo_origines As System.Windows.Forms.ComboBox
    Friend WithEvents filtrecbo_diagnostic As System.Windows.Forms.ComboBox
    Friend WithEvents filtrelbl_mydiag As System.Windows.Forms.Label
    Friend WithEvents filtrecbo_therapie As System.Windows.Forms.ComboBox
    Friend WithEvents filtrelbl_therapie As System.Windows.Forms.Label
    Friend WithEvents filtrechk_actif As System.Windows.Forms.CheckBox
    Friend WithEvents textSearched As System.Windows.Forms.TextBox
    Friend WithEvents filtrechk_search As System.Windows.Forms.CheckBox
    Friend WithEvents filtrechk_analyse As System.Windows.Forms.CheckBox
    Friend WithEvents filtrechk_anamnese As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents label_preview As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents label2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents filtrechk_inactifs As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_nom As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_ville As System.Windows.Forms.TextBox
    Friend WithEvents txt_codepostal As System.Windows.Forms.TextBox
    Friend WithEvents txt_prenom As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
End Class
