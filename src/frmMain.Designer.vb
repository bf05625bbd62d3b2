<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NouveauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOuvrirLeCabinet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFermerCabinet = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestaurerÀPartirDuneSauvegardeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResetLicenceDEVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnregistrementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiseAJourDisponibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheatCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeDebugActifToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeDemoFullVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculFiscToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AffichageDSMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpItemMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManuelDutilisationDuLogicielToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssistanceTechniqueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VidéosDeFormationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.AProposDeVelriNixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnvoyerLeJournalDerreurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileAccess = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStripOLD = New System.Windows.Forms.StatusStrip()
        Me.Version_label = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Backup_label = New System.Windows.Forms.ToolStripStatusLabel()
        Me.licence_label = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabelOld = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Message456 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.VérifierMaLicenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStripOLD.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AllowItemReorder = True
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMenu, Me.MiseAJourDisponibleToolStripMenuItem, Me.HelpItemMenu, Me.CheatCodeToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(744, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuMenu
        '
        Me.mnuMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NouveauToolStripMenuItem, Me.mnuOuvrirLeCabinet, Me.mnuFermerCabinet, Me.RestaurerÀPartirDuneSauvegardeToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.ToolStripSeparator1, Me.ResetLicenceDEVToolStripMenuItem, Me.EnregistrementToolStripMenuItem, Me.VérifierMaLicenceToolStripMenuItem, Me.ToolStripMenuItem1, Me.QuitterToolStripMenuItem})
        Me.mnuMenu.Name = "mnuMenu"
        Me.mnuMenu.Size = New System.Drawing.Size(50, 20)
        Me.mnuMenu.Text = "Menu"
        '
        'NouveauToolStripMenuItem
        '
        Me.NouveauToolStripMenuItem.Image = CType(resources.GetObject("NouveauToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NouveauToolStripMenuItem.Name = "NouveauToolStripMenuItem"
        Me.NouveauToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.NouveauToolStripMenuItem.Text = "Nouveau"
        '
        'mnuOuvrirLeCabinet
        '
        Me.mnuOuvrirLeCabinet.Image = CType(resources.GetObject("mnuOuvrirLeCabinet.Image"), System.Drawing.Image)
        Me.mnuOuvrirLeCabinet.Name = "mnuOuvrirLeCabinet"
        Me.mnuOuvrirLeCabinet.Size = New System.Drawing.Size(259, 22)
        Me.mnuOuvrirLeCabinet.Text = "&Ouvrir la fenêtre des consultations"
        '
        'mnuFermerCabinet
        '
        Me.mnuFermerCabinet.Image = My.Resources.Resources.keyreg
        Me.mnuFermerCabinet.Name = "mnuFermerCabinet"
        Me.mnuFermerCabinet.Size = New System.Drawing.Size(259, 22)
        Me.mnuFermerCabinet.Text = "&Fermer la fenêtre des consultations"
        '
        'RestaurerÀPartirDuneSauvegardeToolStripMenuItem
        '
        Me.RestaurerÀPartirDuneSauvegardeToolStripMenuItem.Image = CType(resources.GetObject("RestaurerÀPartirDuneSauvegardeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RestaurerÀPartirDuneSauvegardeToolStripMenuItem.Name = "RestaurerÀPartirDuneSauvegardeToolStripMenuItem"
        Me.RestaurerÀPartirDuneSauvegardeToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.RestaurerÀPartirDuneSauvegardeToolStripMenuItem.Text = "Restaurer à partir d'une sauvegarde"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(256, 6)
        '
        'ResetLicenceDEVToolStripMenuItem
        '
        Me.ResetLicenceDEVToolStripMenuItem.Name = "ResetLicenceDEVToolStripMenuItem"
        Me.ResetLicenceDEVToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ResetLicenceDEVToolStripMenuItem.Text = "Reset Licence [DEV]"
        '
        'EnregistrementToolStripMenuItem
        '
        Me.EnregistrementToolStripMenuItem.Image = My.Resources.Resources.keyreg
        Me.EnregistrementToolStripMenuItem.Name = "EnregistrementToolStripMenuItem"
        Me.EnregistrementToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.EnregistrementToolStripMenuItem.Text = "Enregistrer VelriNix"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(256, 6)
        '
        'QuitterToolStripMenuItem
        '
        Me.QuitterToolStripMenuItem.Name = "QuitterToolStripMenuItem"
        Me.QuitterToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.QuitterToolStripMenuItem.Text = "Quitter"
        '
        'MiseAJourDisponibleToolStripMenuItem
        '
        Me.MiseAJourDisponibleToolStripMenuItem.Name = "MiseAJourDisponibleToolStripMenuItem"
        Me.MiseAJourDisponibleToolStripMenuItem.Size = New System.Drawing.Size(141, 20)
        Me.MiseAJourDisponibleToolStripMenuItem.Text = "Mise a jour disponible !"
        '
        'CheatCodeToolStripMenuItem
        '
        Me.CheatCodeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModeDebugActifToolStripMenuItem, Me.ModeDemoFullVersionToolStripMenuItem, Me.CalculFiscToolStripMenuItem, Me.AffichageDSMToolStripMenuItem})
        Me.CheatCodeToolStripMenuItem.Enabled = False
        Me.CheatCodeToolStripMenuItem.Name = "CheatCodeToolStripMenuItem"
        Me.CheatCodeToolStripMenuItem.Size = New System.Drawing.Size(114, 20)
        Me.CheatCodeToolStripMenuItem.Text = "Utilisateur Avancé"
        Me.CheatCodeToolStripMenuItem.Visible = False
        '
        'ModeDebugActifToolStripMenuItem
        '
        Me.ModeDebugActifToolStripMenuItem.CheckOnClick = True
        Me.ModeDebugActifToolStripMenuItem.Name = "ModeDebugActifToolStripMenuItem"
        Me.ModeDebugActifToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ModeDebugActifToolStripMenuItem.Text = "Mode Debug Actif"
        '
        'ModeDemoFullVersionToolStripMenuItem
        '
        Me.ModeDemoFullVersionToolStripMenuItem.CheckOnClick = True
        Me.ModeDemoFullVersionToolStripMenuItem.Name = "ModeDemoFullVersionToolStripMenuItem"
        Me.ModeDemoFullVersionToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ModeDemoFullVersionToolStripMenuItem.Text = "Mode Demo (Full Version)"
        '
        'CalculFiscToolStripMenuItem
        '
        Me.CalculFiscToolStripMenuItem.CheckOnClick = True
        Me.CalculFiscToolStripMenuItem.Name = "CalculFiscToolStripMenuItem"
        Me.CalculFiscToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.CalculFiscToolStripMenuItem.Text = "Fonctions cachée rapport activité"
        '
        'AffichageDSMToolStripMenuItem
        '
        Me.AffichageDSMToolStripMenuItem.CheckOnClick = True
        Me.AffichageDSMToolStripMenuItem.Name = "AffichageDSMToolStripMenuItem"
        Me.AffichageDSMToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.AffichageDSMToolStripMenuItem.Text = "Affichage DSM"
        '
        'HelpItemMenu
        '
        Me.HelpItemMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.HelpItemMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.HelpItemMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManuelDutilisationDuLogicielToolStripMenuItem, Me.AssistanceTechniqueToolStripMenuItem, Me.VidéosDeFormationsToolStripMenuItem, Me.ToolStripMenuItem6, Me.AProposDeVelriNixToolStripMenuItem, Me.EnvoyerLeJournalDerreurToolStripMenuItem})
        Me.HelpItemMenu.Name = "HelpItemMenu"
        Me.HelpItemMenu.Size = New System.Drawing.Size(24, 20)
        Me.HelpItemMenu.Text = "?"
        Me.HelpItemMenu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ManuelDutilisationDuLogicielToolStripMenuItem
        '
        Me.ManuelDutilisationDuLogicielToolStripMenuItem.Image = CType(resources.GetObject("ManuelDutilisationDuLogicielToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ManuelDutilisationDuLogicielToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ManuelDutilisationDuLogicielToolStripMenuItem.Name = "ManuelDutilisationDuLogicielToolStripMenuItem"
        Me.ManuelDutilisationDuLogicielToolStripMenuItem.Size = New System.Drawing.Size(224, 38)
        Me.ManuelDutilisationDuLogicielToolStripMenuItem.Text = "Aide de VelriNix"
        '
        'AssistanceTechniqueToolStripMenuItem
        '
        Me.AssistanceTechniqueToolStripMenuItem.Image = CType(resources.GetObject("AssistanceTechniqueToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AssistanceTechniqueToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AssistanceTechniqueToolStripMenuItem.Name = "AssistanceTechniqueToolStripMenuItem"
        Me.AssistanceTechniqueToolStripMenuItem.Size = New System.Drawing.Size(235, 38)
        Me.AssistanceTechniqueToolStripMenuItem.Text = "FAQ - Questions fréquentes"
        '
        'VidéosDeFormationsToolStripMenuItem
        '
        Me.VidéosDeFormationsToolStripMenuItem.Image = CType(resources.GetObject("VidéosDeFormationsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VidéosDeFormationsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VidéosDeFormationsToolStripMenuItem.Name = "VidéosDeFormationsToolStripMenuItem"
        Me.VidéosDeFormationsToolStripMenuItem.Size = New System.Drawing.Size(224, 38)
        Me.VidéosDeFormationsToolStripMenuItem.Text = "Vidéos de Formation"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(221, 6)
        '
        'AProposDeVelriNixToolStripMenuItem
        '
        Me.AProposDeVelriNixToolStripMenuItem.Image = CType(resources.GetObject("AProposDeVelriNixToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AProposDeVelriNixToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AProposDeVelriNixToolStripMenuItem.Name = "AProposDeVelriNixToolStripMenuItem"
        Me.AProposDeVelriNixToolStripMenuItem.Size = New System.Drawing.Size(224, 38)
        Me.AProposDeVelriNixToolStripMenuItem.Text = "A propos de VelriNix"
        '
        'EnvoyerLeJournalDerreurToolStripMenuItem
        '
        Me.EnvoyerLeJournalDerreurToolStripMenuItem.Image = CType(resources.GetObject("EnvoyerLeJournalDerreurToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EnvoyerLeJournalDerreurToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EnvoyerLeJournalDerreurToolStripMenuItem.Name = "EnvoyerLeJournalDerreurToolStripMenuItem"
        Me.EnvoyerLeJournalDerreurToolStripMenuItem.Size = New System.Drawing.Size(224, 38)
        Me.EnvoyerLeJournalDerreurToolStripMenuItem.Text = "Demander une assistance"
        '
        'OpenFileAccess
        '
        Me.OpenFileAccess.FileName = "OpenFileDialog1"
        '
        'StatusStripOLD
        '
        Me.StatusStripOLD.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Version_label, Me.Backup_label, Me.licence_label, Me.ProgressBar, Me.ToolStripStatusLabelOld, Me.Message456})
        Me.StatusStripOLD.Location = New System.Drawing.Point(0, 472)
        Me.StatusStripOLD.Name = "StatusStripOLD"
        Me.StatusStripOLD.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStripOLD.Size = New System.Drawing.Size(744, 22)
        Me.StatusStripOLD.TabIndex = 9
        Me.StatusStripOLD.Text = "StatusStrip1"
        '
        'Version_label
        '
        Me.Version_label.Image = My.Resources.Resources.check
        Me.Version_label.Name = "Version_label"
        Me.Version_label.Size = New System.Drawing.Size(44, 17)
        Me.Version_label.Text = "Vx.y"
        Me.Version_label.ToolTipText = "Cliquez sur l'icone pour vérifier les mises à jour."
        '
        'Backup_label
        '
        Me.Backup_label.Image = My.Resources.Resources.warningORc
        Me.Backup_label.Name = "Backup_label"
        Me.Backup_label.Size = New System.Drawing.Size(174, 17)
        Me.Backup_label.Text = "Dernière sauvegarde : 7 jours"
        Me.Backup_label.ToolTipText = "Coucou"
        '
        'licence_label
        '
        Me.licence_label.Name = "licence_label"
        Me.licence_label.Size = New System.Drawing.Size(68, 17)
        Me.licence_label.Text = "InfoLicence"
        Me.licence_label.ToolTipText = "Cliquez sur le logo pour plus d'information."
        Me.licence_label.Visible = False
        '
        'ProgressBar
        '
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(300, 16)
        '
        'ToolStripStatusLabelOld
        '
        Me.ToolStripStatusLabelOld.Name = "ToolStripStatusLabelOld"
        Me.ToolStripStatusLabelOld.Size = New System.Drawing.Size(123, 17)
        Me.ToolStripStatusLabelOld.Spring = True
        '
        'Message456
        '
        Me.Message456.Image = My.Resources.Resources.warningORc
        Me.Message456.Name = "Message456"
        Me.Message456.Size = New System.Drawing.Size(86, 17)
        Me.Message456.Text = "Information"
        '
        'VérifierMaLicenceToolStripMenuItem
        '
        Me.VérifierMaLicenceToolStripMenuItem.Name = "VérifierMaLicenceToolStripMenuItem"
        Me.VérifierMaLicenceToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.VérifierMaLicenceToolStripMenuItem.Text = "Vérifier ma licence"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 494)
        Me.Controls.Add(Me.StatusStripOLD)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.Text = "VelriNix : Suivi et gestion de votre cabinet"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStripOLD.ResumeLayout(False)
        Me.StatusStripOLD.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOuvrirLeCabinet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFermerCabinet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnregistrementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileAccess As System.Windows.Forms.OpenFileDialog
    Friend WithEvents QuitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStripOLD As System.Windows.Forms.StatusStrip
    Friend WithEvents Backup_label As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelOld As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MiseAJourDisponibleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheatCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModeDebugActifToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModeDemoFullVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculFiscToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Message456 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NouveauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents HelpItemMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManuelDutilisationDuLogicielToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VidéosDeFormationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AProposDeVelriNixToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssistanceTechniqueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestaurerÀPartirDuneSauvegardeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnvoyerLeJournalDerreurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AffichageDSMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version_label As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents licence_label As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ResetLicenceDEVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VérifierMaLicenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
