<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tit_editeur
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(tit_editeur))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FichierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnregistrersousToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AperçuavantimpressionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnulerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RétablirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CouperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SélectionnertoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollerLesRésultatsDesQuestionnairesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollerLesRésultatsDesQuestionnairesÀPartirDuLoginEnLigneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PoliceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statusDocument = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statusnbmots = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.titRichTxtCtrl = New RichTextBoxPrintCtrl.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Preset1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Preset2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Preset3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Preset4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Preset5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Preset6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Preset7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Preset8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Preset9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Preset10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PersonnaliserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.EnregistrerToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CouperToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CopierToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CollerToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnnulerStripButton = New System.Windows.Forms.ToolStripButton()
        Me.retablirStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.GrasStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ItalicStripButton = New System.Windows.Forms.ToolStripButton()
        Me.soulignerStripButton = New System.Windows.Forms.ToolStripButton()
        Me.barrerStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.cboFontFamily = New System.Windows.Forms.ToolStripComboBox()
        Me.couleurfondStripButton = New System.Windows.Forms.ToolStripButton()
        Me.cboTaille = New System.Windows.Forms.ToolStripComboBox()
        Me.couleurtexteStripButton = New System.Windows.Forms.ToolStripButton()
        Me.couleurfondToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.retraitStripButton = New System.Windows.Forms.ToolStripButton()
        Me.retirerretraitStripButton = New System.Windows.Forms.ToolStripButton()
        Me.AlignementGaucheToolstripButton = New System.Windows.Forms.ToolStripButton()
        Me.centrerToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.AlignementdroitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.pucesStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.toolStipScoring = New System.Windows.Forms.ToolStripButton()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ContextMenu.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FichierToolStripMenuItem, Me.EditionToolStripMenuItem, Me.FormatToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(795, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FichierToolStripMenuItem
        '
        Me.FichierToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnregistrersousToolStripMenuItem, Me.ToolStripSeparator2, Me.AperçuavantimpressionToolStripMenuItem, Me.ImprimerToolStripMenuItem, Me.toolStripSeparator1, Me.QuitterToolStripMenuItem})
        Me.FichierToolStripMenuItem.Name = "FichierToolStripMenuItem"
        Me.FichierToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.FichierToolStripMenuItem.Text = "&Fichier"
        '
        'EnregistrersousToolStripMenuItem
        '
        Me.EnregistrersousToolStripMenuItem.Name = "EnregistrersousToolStripMenuItem"
        Me.EnregistrersousToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.EnregistrersousToolStripMenuItem.Text = "Exporter &sous"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(202, 6)
        '
        'AperçuavantimpressionToolStripMenuItem
        '
        Me.AperçuavantimpressionToolStripMenuItem.Image = CType(resources.GetObject("AperçuavantimpressionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AperçuavantimpressionToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AperçuavantimpressionToolStripMenuItem.Name = "AperçuavantimpressionToolStripMenuItem"
        Me.AperçuavantimpressionToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.AperçuavantimpressionToolStripMenuItem.Text = "Aperçu a&vant impression"
        '
        'ImprimerToolStripMenuItem
        '
        Me.ImprimerToolStripMenuItem.Image = CType(resources.GetObject("ImprimerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImprimerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImprimerToolStripMenuItem.Name = "ImprimerToolStripMenuItem"
        Me.ImprimerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ImprimerToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ImprimerToolStripMenuItem.Text = "&Imprimer"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(202, 6)
        '
        'QuitterToolStripMenuItem
        '
        Me.QuitterToolStripMenuItem.Name = "QuitterToolStripMenuItem"
        Me.QuitterToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.QuitterToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.QuitterToolStripMenuItem.Text = "&Fermer l'éditeur"
        '
        'EditionToolStripMenuItem
        '
        Me.EditionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnnulerToolStripMenuItem, Me.RétablirToolStripMenuItem, Me.toolStripSeparator3, Me.CouperToolStripMenuItem, Me.CopierToolStripMenuItem, Me.CollerToolStripMenuItem, Me.toolStripSeparator4, Me.SélectionnertoutToolStripMenuItem, Me.CollerLesRésultatsDesQuestionnairesToolStripMenuItem, Me.CollerLesRésultatsDesQuestionnairesÀPartirDuLoginEnLigneToolStripMenuItem})
        Me.EditionToolStripMenuItem.Name = "EditionToolStripMenuItem"
        Me.EditionToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.EditionToolStripMenuItem.Text = "&Edition"
        '
        'AnnulerToolStripMenuItem
        '
        Me.AnnulerToolStripMenuItem.Name = "AnnulerToolStripMenuItem"
        Me.AnnulerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.AnnulerToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.AnnulerToolStripMenuItem.Text = "&Annuler"
        '
        'RétablirToolStripMenuItem
        '
        Me.RétablirToolStripMenuItem.Name = "RétablirToolStripMenuItem"
        Me.RétablirToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RétablirToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.RétablirToolStripMenuItem.Text = "&Rétablir"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(399, 6)
        '
        'CouperToolStripMenuItem
        '
        Me.CouperToolStripMenuItem.Image = CType(resources.GetObject("CouperToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CouperToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CouperToolStripMenuItem.Name = "CouperToolStripMenuItem"
        Me.CouperToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CouperToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.CouperToolStripMenuItem.Text = "&Couper"
        '
        'CopierToolStripMenuItem
        '
        Me.CopierToolStripMenuItem.Image = CType(resources.GetObject("CopierToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopierToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopierToolStripMenuItem.Name = "CopierToolStripMenuItem"
        Me.CopierToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopierToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.CopierToolStripMenuItem.Text = "Co&pier"
        '
        'CollerToolStripMenuItem
        '
        Me.CollerToolStripMenuItem.Image = CType(resources.GetObject("CollerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CollerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CollerToolStripMenuItem.Name = "CollerToolStripMenuItem"
        Me.CollerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.CollerToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.CollerToolStripMenuItem.Text = "Co&ller"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(399, 6)
        '
        'SélectionnertoutToolStripMenuItem
        '
        Me.SélectionnertoutToolStripMenuItem.Name = "SélectionnertoutToolStripMenuItem"
        Me.SélectionnertoutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SélectionnertoutToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.SélectionnertoutToolStripMenuItem.Text = "Sélectionner tout"
        '
        'CollerLesRésultatsDesQuestionnairesToolStripMenuItem
        '
        Me.CollerLesRésultatsDesQuestionnairesToolStripMenuItem.Image = CType(resources.GetObject("CollerLesRésultatsDesQuestionnairesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CollerLesRésultatsDesQuestionnairesToolStripMenuItem.Name = "CollerLesRésultatsDesQuestionnairesToolStripMenuItem"
        Me.CollerLesRésultatsDesQuestionnairesToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.CollerLesRésultatsDesQuestionnairesToolStripMenuItem.Text = "Coller les résultats des questionnaires"
        '
        'CollerLesRésultatsDesQuestionnairesÀPartirDuLoginEnLigneToolStripMenuItem
        '
        Me.CollerLesRésultatsDesQuestionnairesÀPartirDuLoginEnLigneToolStripMenuItem.Name = "CollerLesRésultatsDesQuestionnairesÀPartirDuLoginEnLigneToolStripMenuItem"
        Me.CollerLesRésultatsDesQuestionnairesÀPartirDuLoginEnLigneToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.CollerLesRésultatsDesQuestionnairesÀPartirDuLoginEnLigneToolStripMenuItem.Text = "Coller les résultats des questionnaires à partir du login en ligne"
        '
        'FormatToolStripMenuItem
        '
        Me.FormatToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PoliceToolStripMenuItem})
        Me.FormatToolStripMenuItem.Name = "FormatToolStripMenuItem"
        Me.FormatToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.FormatToolStripMenuItem.Text = "Format"
        '
        'PoliceToolStripMenuItem
        '
        Me.PoliceToolStripMenuItem.Name = "PoliceToolStripMenuItem"
        Me.PoliceToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.PoliceToolStripMenuItem.Text = "Police..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.statusDocument, Me.statusnbmots})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 544)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip1.Size = New System.Drawing.Size(795, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'statusDocument
        '
        Me.statusDocument.Name = "statusDocument"
        Me.statusDocument.Size = New System.Drawing.Size(28, 17)
        Me.statusDocument.Text = "Prêt"
        '
        'statusnbmots
        '
        Me.statusnbmots.Name = "statusnbmots"
        Me.statusnbmots.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.titRichTxtCtrl)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(795, 495)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(795, 520)
        Me.ToolStripContainer1.TabIndex = 7
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'titRichTxtCtrl
        '
        Me.titRichTxtCtrl.ContextMenuStrip = Me.ContextMenu
        Me.titRichTxtCtrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.titRichTxtCtrl.Location = New System.Drawing.Point(0, 0)
        Me.titRichTxtCtrl.Name = "titRichTxtCtrl"
        Me.titRichTxtCtrl.Size = New System.Drawing.Size(795, 495)
        Me.titRichTxtCtrl.TabIndex = 0
        Me.titRichTxtCtrl.Text = ""
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Preset1ToolStripMenuItem, Me.Preset2ToolStripMenuItem, Me.Preset3ToolStripMenuItem, Me.Preset4ToolStripMenuItem, Me.Preset5ToolStripMenuItem, Me.ToolStripMenuItem2, Me.Preset6ToolStripMenuItem, Me.Preset7ToolStripMenuItem, Me.Preset8ToolStripMenuItem, Me.Preset9ToolStripMenuItem, Me.Preset10ToolStripMenuItem, Me.ToolStripMenuItem1, Me.PersonnaliserToolStripMenuItem})
        Me.ContextMenu.Name = "ContextMenu"
        Me.ContextMenu.Size = New System.Drawing.Size(145, 258)
        '
        'Preset1ToolStripMenuItem
        '
        Me.Preset1ToolStripMenuItem.Name = "Preset1ToolStripMenuItem"
        Me.Preset1ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.Preset1ToolStripMenuItem.Text = "Preset1"
        '
        'Preset2ToolStripMenuItem
        '
        Me.Preset2ToolStripMenuItem.Name = "Preset2ToolStripMenuItem"
        Me.Preset2ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.Preset2ToolStripMenuItem.Text = "Preset2"
        '
        'Preset3ToolStripMenuItem
        '
        Me.Preset3ToolStripMenuItem.Name = "Preset3ToolStripMenuItem"
        Me.Preset3ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.Preset3ToolStripMenuItem.Text = "Preset3"
        '
        'Preset4ToolStripMenuItem
        '
        Me.Preset4ToolStripMenuItem.Name = "Preset4ToolStripMenuItem"
        Me.Preset4ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.Preset4ToolStripMenuItem.Text = "Preset4"
        '
        'Preset5ToolStripMenuItem
        '
        Me.Preset5ToolStripMenuItem.Name = "Preset5ToolStripMenuItem"
        Me.Preset5ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.Preset5ToolStripMenuItem.Text = "Preset5"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(141, 6)
        '
        'Preset6ToolStripMenuItem
        '
        Me.Preset6ToolStripMenuItem.Name = "Preset6ToolStripMenuItem"
        Me.Preset6ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.Preset6ToolStripMenuItem.Text = "Preset6"
        '
        'Preset7ToolStripMenuItem
        '
        Me.Preset7ToolStripMenuItem.Name = "Preset7ToolStripMenuItem"
        Me.Preset7ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.Preset7ToolStripMenuItem.Text = "Preset7"
        '
        'Preset8ToolStripMenuItem
        '
        Me.Preset8ToolStripMenuItem.Name = "Preset8ToolStripMenuItem"
        Me.Preset8ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.Preset8ToolStripMenuItem.Text = "Preset8"
        '
        'Preset9ToolStripMenuItem
        '
        Me.Preset9ToolStripMenuItem.Name = "Preset9ToolStripMenuItem"
        Me.Preset9ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.Preset9ToolStripMenuItem.Text = "Preset9"
        '
        'Preset10ToolStripMenuItem
        '
        Me.Preset10ToolStripMenuItem.Name = "Preset10ToolStripMenuItem"
        Me.Preset10ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.Preset10ToolStripMenuItem.Text = "Preset10"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(141, 6)
        '
        'PersonnaliserToolStripMenuItem
        '
        Me.PersonnaliserToolStripMenuItem.Name = "PersonnaliserToolStripMenuItem"
        Me.PersonnaliserToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.PersonnaliserToolStripMenuItem.Text = "Personnaliser"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnregistrerToolStripButton, Me.toolStripSeparator6, Me.CouperToolStripButton, Me.CopierToolStripButton, Me.CollerToolStripButton, Me.toolStripSeparator7, Me.AnnulerStripButton, Me.retablirStripButton, Me.ToolStripSeparator10, Me.GrasStripButton, Me.ItalicStripButton, Me.soulignerStripButton, Me.barrerStripButton, Me.ToolStripSeparator8, Me.cboFontFamily, Me.couleurfondStripButton, Me.cboTaille, Me.couleurtexteStripButton, Me.couleurfondToolStripButton, Me.ToolStripSeparator9, Me.retraitStripButton, Me.retirerretraitStripButton, Me.AlignementGaucheToolstripButton, Me.centrerToolStripButton1, Me.AlignementdroitToolStripButton, Me.ToolStripSeparator11, Me.pucesStripButton, Me.ToolStripButton1, Me.toolStipScoring})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(708, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'EnregistrerToolStripButton
        '
        Me.EnregistrerToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.EnregistrerToolStripButton.Image = CType(resources.GetObject("EnregistrerToolStripButton.Image"), System.Drawing.Image)
        Me.EnregistrerToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EnregistrerToolStripButton.Name = "EnregistrerToolStripButton"
        Me.EnregistrerToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.EnregistrerToolStripButton.Text = "&Enregistrer"
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'CouperToolStripButton
        '
        Me.CouperToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CouperToolStripButton.Image = CType(resources.GetObject("CouperToolStripButton.Image"), System.Drawing.Image)
        Me.CouperToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CouperToolStripButton.Name = "CouperToolStripButton"
        Me.CouperToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CouperToolStripButton.Text = "C&ouper"
        '
        'CopierToolStripButton
        '
        Me.CopierToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopierToolStripButton.Image = CType(resources.GetObject("CopierToolStripButton.Image"), System.Drawing.Image)
        Me.CopierToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopierToolStripButton.Name = "CopierToolStripButton"
        Me.CopierToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CopierToolStripButton.Text = "Co&pier"
        '
        'CollerToolStripButton
        '
        Me.CollerToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CollerToolStripButton.Image = CType(resources.GetObject("CollerToolStripButton.Image"), System.Drawing.Image)
        Me.CollerToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CollerToolStripButton.Name = "CollerToolStripButton"
        Me.CollerToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CollerToolStripButton.Text = "Co&ller"
        '
        'toolStripSeparator7
        '
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        Me.toolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'AnnulerStripButton
        '
        Me.AnnulerStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AnnulerStripButton.Image = CType(resources.GetObject("AnnulerStripButton.Image"), System.Drawing.Image)
        Me.AnnulerStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AnnulerStripButton.Name = "AnnulerStripButton"
        Me.AnnulerStripButton.Size = New System.Drawing.Size(23, 22)
        Me.AnnulerStripButton.Text = "ToolStripButton9"
        Me.AnnulerStripButton.ToolTipText = "Annuler"
        '
        'retablirStripButton
        '
        Me.retablirStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.retablirStripButton.Image = CType(resources.GetObject("retablirStripButton.Image"), System.Drawing.Image)
        Me.retablirStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.retablirStripButton.Name = "retablirStripButton"
        Me.retablirStripButton.Size = New System.Drawing.Size(23, 22)
        Me.retablirStripButton.Text = "ToolStripButton10"
        Me.retablirStripButton.ToolTipText = "Rétablir"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'GrasStripButton
        '
        Me.GrasStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GrasStripButton.Image = CType(resources.GetObject("GrasStripButton.Image"), System.Drawing.Image)
        Me.GrasStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrasStripButton.Name = "GrasStripButton"
        Me.GrasStripButton.Size = New System.Drawing.Size(23, 22)
        Me.GrasStripButton.Text = "ToolStripButton1"
        Me.GrasStripButton.ToolTipText = "Gras"
        '
        'ItalicStripButton
        '
        Me.ItalicStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ItalicStripButton.Image = CType(resources.GetObject("ItalicStripButton.Image"), System.Drawing.Image)
        Me.ItalicStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ItalicStripButton.Name = "ItalicStripButton"
        Me.ItalicStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ItalicStripButton.Text = "ToolStripButton2"
        Me.ItalicStripButton.ToolTipText = "Italique"
        '
        'soulignerStripButton
        '
        Me.soulignerStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.soulignerStripButton.Image = CType(resources.GetObject("soulignerStripButton.Image"), System.Drawing.Image)
        Me.soulignerStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.soulignerStripButton.Name = "soulignerStripButton"
        Me.soulignerStripButton.Size = New System.Drawing.Size(23, 22)
        Me.soulignerStripButton.Text = "ToolStripButton3"
        Me.soulignerStripButton.ToolTipText = "Souligné"
        '
        'barrerStripButton
        '
        Me.barrerStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.barrerStripButton.Image = CType(resources.GetObject("barrerStripButton.Image"), System.Drawing.Image)
        Me.barrerStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.barrerStripButton.Name = "barrerStripButton"
        Me.barrerStripButton.Size = New System.Drawing.Size(23, 22)
        Me.barrerStripButton.Text = "Barré"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'cboFontFamily
        '
        Me.cboFontFamily.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontFamily.Name = "cboFontFamily"
        Me.cboFontFamily.Size = New System.Drawing.Size(121, 25)
        '
        'couleurfondStripButton
        '
        Me.couleurfondStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.couleurfondStripButton.Image = CType(resources.GetObject("couleurfondStripButton.Image"), System.Drawing.Image)
        Me.couleurfondStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.couleurfondStripButton.Name = "couleurfondStripButton"
        Me.couleurfondStripButton.Size = New System.Drawing.Size(23, 22)
        Me.couleurfondStripButton.Text = "&?"
        Me.couleurfondStripButton.ToolTipText = "Changer la police"
        '
        'cboTaille
        '
        Me.cboTaille.DropDownWidth = 50
        Me.cboTaille.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"})
        Me.cboTaille.MaxLength = 3
        Me.cboTaille.Name = "cboTaille"
        Me.cboTaille.Size = New System.Drawing.Size(75, 25)
        '
        'couleurtexteStripButton
        '
        Me.couleurtexteStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.couleurtexteStripButton.Image = CType(resources.GetObject("couleurtexteStripButton.Image"), System.Drawing.Image)
        Me.couleurtexteStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.couleurtexteStripButton.Name = "couleurtexteStripButton"
        Me.couleurtexteStripButton.Size = New System.Drawing.Size(23, 22)
        Me.couleurtexteStripButton.Text = "Couleur du texte"
        Me.couleurtexteStripButton.ToolTipText = "Couleur du texte"
        '
        'couleurfondToolStripButton
        '
        Me.couleurfondToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.couleurfondToolStripButton.Image = CType(resources.GetObject("couleurfondToolStripButton.Image"), System.Drawing.Image)
        Me.couleurfondToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.couleurfondToolStripButton.Name = "couleurfondToolStripButton"
        Me.couleurfondToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.couleurfondToolStripButton.ToolTipText = "Surlignage"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'retraitStripButton
        '
        Me.retraitStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.retraitStripButton.Image = CType(resources.GetObject("retraitStripButton.Image"), System.Drawing.Image)
        Me.retraitStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.retraitStripButton.Name = "retraitStripButton"
        Me.retraitStripButton.Size = New System.Drawing.Size(23, 22)
        Me.retraitStripButton.Text = "Retrait"
        '
        'retirerretraitStripButton
        '
        Me.retirerretraitStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.retirerretraitStripButton.Image = CType(resources.GetObject("retirerretraitStripButton.Image"), System.Drawing.Image)
        Me.retirerretraitStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.retirerretraitStripButton.Name = "retirerretraitStripButton"
        Me.retirerretraitStripButton.Size = New System.Drawing.Size(23, 22)
        Me.retirerretraitStripButton.Text = "Annuler le retrait"
        '
        'AlignementGaucheToolstripButton
        '
        Me.AlignementGaucheToolstripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignementGaucheToolstripButton.Image = CType(resources.GetObject("AlignementGaucheToolstripButton.Image"), System.Drawing.Image)
        Me.AlignementGaucheToolstripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignementGaucheToolstripButton.Name = "AlignementGaucheToolstripButton"
        Me.AlignementGaucheToolstripButton.Size = New System.Drawing.Size(23, 22)
        Me.AlignementGaucheToolstripButton.Text = "Justifié"
        Me.AlignementGaucheToolstripButton.ToolTipText = "Justifié"
        '
        'centrerToolStripButton1
        '
        Me.centrerToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.centrerToolStripButton1.Image = CType(resources.GetObject("centrerToolStripButton1.Image"), System.Drawing.Image)
        Me.centrerToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.centrerToolStripButton1.Name = "centrerToolStripButton1"
        Me.centrerToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.centrerToolStripButton1.Text = "Centré"
        Me.centrerToolStripButton1.ToolTipText = "Centré"
        '
        'AlignementdroitToolStripButton
        '
        Me.AlignementdroitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignementdroitToolStripButton.Image = CType(resources.GetObject("AlignementdroitToolStripButton.Image"), System.Drawing.Image)
        Me.AlignementdroitToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignementdroitToolStripButton.Name = "AlignementdroitToolStripButton"
        Me.AlignementdroitToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.AlignementdroitToolStripButton.Text = "Aligné à droite"
        Me.AlignementdroitToolStripButton.ToolTipText = "Aligné à droite"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'pucesStripButton
        '
        Me.pucesStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pucesStripButton.Image = CType(resources.GetObject("pucesStripButton.Image"), System.Drawing.Image)
        Me.pucesStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pucesStripButton.Name = "pucesStripButton"
        Me.pucesStripButton.Size = New System.Drawing.Size(23, 22)
        Me.pucesStripButton.Text = "Puces"
        Me.pucesStripButton.ToolTipText = "Puces"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.correctionOrtho
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Correcteur orthographique"
        '
        'toolStipScoring
        '
        Me.toolStipScoring.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStipScoring.Image = CType(resources.GetObject("toolStipScoring.Image"), System.Drawing.Image)
        Me.toolStipScoring.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStipScoring.Name = "toolStipScoring"
        Me.toolStipScoring.Size = New System.Drawing.Size(23, 22)
        Me.toolStipScoring.Text = "Récupérer le résultat des questionnaires pour ce patient"
        Me.toolStipScoring.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'tit_editeur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(795, 566)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "tit_editeur"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "debut"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ContextMenu.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FichierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnregistrersousToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AperçuavantimpressionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnnulerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RétablirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CouperToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SélectionnertoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PoliceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusDocument As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusnbmots As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Public WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents EnregistrerToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CouperToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopierToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CollerToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AnnulerStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents retablirStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GrasStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ItalicStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents soulignerStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents barrerStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cboFontFamily As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents couleurfondStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboTaille As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents couleurtexteStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents couleurfondToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents retraitStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents retirerretraitStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AlignementGaucheToolstripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents centrerToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents AlignementdroitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pucesStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Public WithEvents titRichTxtCtrl As RichTextBoxPrintCtrl.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStipScoring As System.Windows.Forms.ToolStripButton
    Friend WithEvents CollerLesRésultatsDesQuestionnairesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollerLesRésultatsDesQuestionnairesÀPartirDuLoginEnLigneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Preset1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Preset2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Preset3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Preset4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Preset5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Preset6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Preset7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Preset8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Preset9ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Preset10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PersonnaliserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
