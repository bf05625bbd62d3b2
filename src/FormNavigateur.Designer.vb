<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormNavigateur
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormNavigateur))
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.EnvoyerLURLDePassationAuPatientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnvoyerLURLParMailPourPasserLeQuestionnaireSurInternetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnvoyerParSMSPourPasserLeQuestionnaireSurSmartphoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnvoyerLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AideSurLesQuestionnaiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 24)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(731, 323)
        Me.WebBrowser1.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnvoyerLURLDePassationAuPatientToolStripMenuItem, Me.EnvoyerLToolStripMenuItem, Me.AideSurLesQuestionnaiToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(731, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'EnvoyerLURLDePassationAuPatientToolStripMenuItem
        '
        Me.EnvoyerLURLDePassationAuPatientToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnvoyerLURLParMailPourPasserLeQuestionnaireSurInternetToolStripMenuItem, Me.EnvoyerParSMSPourPasserLeQuestionnaireSurSmartphoneToolStripMenuItem})
        Me.EnvoyerLURLDePassationAuPatientToolStripMenuItem.Name = "EnvoyerLURLDePassationAuPatientToolStripMenuItem"
        Me.EnvoyerLURLDePassationAuPatientToolStripMenuItem.Size = New System.Drawing.Size(177, 20)
        Me.EnvoyerLURLDePassationAuPatientToolStripMenuItem.Text = "Faire passer les questionnaires"
        '
        'EnvoyerLURLParMailPourPasserLeQuestionnaireSurInternetToolStripMenuItem
        '
        Me.EnvoyerLURLParMailPourPasserLeQuestionnaireSurInternetToolStripMenuItem.Name = "EnvoyerLURLParMailPourPasserLeQuestionnaireSurInternetToolStripMenuItem"
        Me.EnvoyerLURLParMailPourPasserLeQuestionnaireSurInternetToolStripMenuItem.Size = New System.Drawing.Size(406, 22)
        Me.EnvoyerLURLParMailPourPasserLeQuestionnaireSurInternetToolStripMenuItem.Text = "Envoyer l'URL par mail pour passer le questionnaire sur Internet"
        '
        'EnvoyerParSMSPourPasserLeQuestionnaireSurSmartphoneToolStripMenuItem
        '
        Me.EnvoyerParSMSPourPasserLeQuestionnaireSurSmartphoneToolStripMenuItem.Name = "EnvoyerParSMSPourPasserLeQuestionnaireSurSmartphoneToolStripMenuItem"
        Me.EnvoyerParSMSPourPasserLeQuestionnaireSurSmartphoneToolStripMenuItem.Size = New System.Drawing.Size(406, 22)
        Me.EnvoyerParSMSPourPasserLeQuestionnaireSurSmartphoneToolStripMenuItem.Text = "Faire passer le test maintenant"
        '
        'EnvoyerLToolStripMenuItem
        '
        Me.EnvoyerLToolStripMenuItem.Name = "EnvoyerLToolStripMenuItem"
        Me.EnvoyerLToolStripMenuItem.Size = New System.Drawing.Size(112, 20)
        Me.EnvoyerLToolStripMenuItem.Text = "Actualiser la page"
        '
        'AideSurLesQuestionnaiToolStripMenuItem
        '
        Me.AideSurLesQuestionnaiToolStripMenuItem.Name = "AideSurLesQuestionnaiToolStripMenuItem"
        Me.AideSurLesQuestionnaiToolStripMenuItem.Size = New System.Drawing.Size(164, 20)
        Me.AideSurLesQuestionnaiToolStripMenuItem.Text = "Aides sur les questionnaires"
        '
        'FormNavigateur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(731, 347)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormNavigateur"
        Me.Text = "FormNavigateur"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents EnvoyerLURLDePassationAuPatientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnvoyerLURLParMailPourPasserLeQuestionnaireSurInternetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnvoyerParSMSPourPasserLeQuestionnaireSurSmartphoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnvoyerLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AideSurLesQuestionnaiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
