<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class honoraires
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(honoraires))
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel_balance = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DGV_honoraires = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ModifierLaCaseHonoraireDeLaSélecionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EquilibrerLaBalanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiseÀJourDesConsultationsDeCePatientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeveloppementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VérificationAvecBddVerif8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DGV_honoraires, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.DGV_honoraires)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(702, 322)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(702, 344)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripStatusLabel_balance, Me.StatusLbl})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(702, 22)
        Me.StatusStrip1.TabIndex = 0
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(200, 16)
        '
        'ToolStripStatusLabel_balance
        '
        Me.ToolStripStatusLabel_balance.Name = "ToolStripStatusLabel_balance"
        Me.ToolStripStatusLabel_balance.Size = New System.Drawing.Size(54, 17)
        Me.ToolStripStatusLabel_balance.Text = "Balance :"
        '
        'StatusLbl
        '
        Me.StatusLbl.Name = "StatusLbl"
        Me.StatusLbl.Size = New System.Drawing.Size(39, 17)
        Me.StatusLbl.Text = "Status"
        '
        'DGV_honoraires
        '
        Me.DGV_honoraires.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_honoraires.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV_honoraires.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HelpProvider1.SetHelpKeyword(Me.DGV_honoraires, "honoraires")
        Me.HelpProvider1.SetHelpNavigator(Me.DGV_honoraires, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.DGV_honoraires.Location = New System.Drawing.Point(0, 0)
        Me.DGV_honoraires.Name = "DGV_honoraires"
        Me.HelpProvider1.SetShowHelp(Me.DGV_honoraires, True)
        Me.DGV_honoraires.Size = New System.Drawing.Size(702, 322)
        Me.DGV_honoraires.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifierLaCaseHonoraireDeLaSélecionToolStripMenuItem, Me.EquilibrerLaBalanceToolStripMenuItem, Me.MiseÀJourDesConsultationsDeCePatientToolStripMenuItem, Me.ToolStripMenuItem1, Me.DeveloppementToolStripMenuItem, Me.VérificationAvecBddVerif8ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(333, 142)
        '
        'ModifierLaCaseHonoraireDeLaSélecionToolStripMenuItem
        '
        Me.ModifierLaCaseHonoraireDeLaSélecionToolStripMenuItem.Name = "ModifierLaCaseHonoraireDeLaSélecionToolStripMenuItem"
        Me.ModifierLaCaseHonoraireDeLaSélecionToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.ModifierLaCaseHonoraireDeLaSélecionToolStripMenuItem.Text = "Modifier les honoraire de la sélection"
        '
        'EquilibrerLaBalanceToolStripMenuItem
        '
        Me.EquilibrerLaBalanceToolStripMenuItem.Name = "EquilibrerLaBalanceToolStripMenuItem"
        Me.EquilibrerLaBalanceToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.EquilibrerLaBalanceToolStripMenuItem.Text = "Equilibrer la balance pour la sélection"
        '
        'MiseÀJourDesConsultationsDeCePatientToolStripMenuItem
        '
        Me.MiseÀJourDesConsultationsDeCePatientToolStripMenuItem.Name = "MiseÀJourDesConsultationsDeCePatientToolStripMenuItem"
        Me.MiseÀJourDesConsultationsDeCePatientToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.MiseÀJourDesConsultationsDeCePatientToolStripMenuItem.Text = "Mise à jour des consultations de ce patient"
        '
        'DeveloppementToolStripMenuItem
        '
        Me.DeveloppementToolStripMenuItem.Name = "DeveloppementToolStripMenuItem"
        Me.DeveloppementToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.DeveloppementToolStripMenuItem.Text = "Suppression des consultations typeconsult is null"
        '
        'VérificationAvecBddVerif8ToolStripMenuItem
        '
        Me.VérificationAvecBddVerif8ToolStripMenuItem.Name = "VérificationAvecBddVerif8ToolStripMenuItem"
        Me.VérificationAvecBddVerif8ToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.VérificationAvecBddVerif8ToolStripMenuItem.Text = "Vérification avec BddVerif8"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "velrinix.chm"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(329, 6)
        '
        'honoraires
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(702, 344)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "honoraires"
        Me.Text = "Honoraires"
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DGV_honoraires, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents DGV_honoraires As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel_balance As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ModifierLaCaseHonoraireDeLaSélecionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EquilibrerLaBalanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents MiseÀJourDesConsultationsDeCePatientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeveloppementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VérificationAvecBddVerif8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
End Class
