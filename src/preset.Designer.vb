<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class preset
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(preset))
        Me.ComboBoxPreset = New System.Windows.Forms.ComboBox()
        Me.txtObservations = New System.Windows.Forms.RichTextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnMAJ = New System.Windows.Forms.ToolStripButton()
        Me.CouperToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopierToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CollerToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnnulerStripButton = New System.Windows.Forms.ToolStripButton()
        Me.retablirStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.GrasStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ItalicStripButton = New System.Windows.Forms.ToolStripButton()
        Me.soulignerStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AlignementGaucheToolstripButton = New System.Windows.Forms.ToolStripButton()
        Me.centrerToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.AlignementdroitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.cboFontFamily = New System.Windows.Forms.ToolStripComboBox()
        Me.cboTaille = New System.Windows.Forms.ToolStripComboBox()
        Me.ButtonRestore = New System.Windows.Forms.Button()
        Me.TextBoxtitle = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBoxPreset
        '
        Me.ComboBoxPreset.FormattingEnabled = True
        Me.ComboBoxPreset.Location = New System.Drawing.Point(203, 6)
        Me.ComboBoxPreset.Name = "ComboBoxPreset"
        Me.ComboBoxPreset.Size = New System.Drawing.Size(313, 21)
        Me.ComboBoxPreset.TabIndex = 0
        '
        'txtObservations
        '
        Me.txtObservations.Location = New System.Drawing.Point(3, 96)
        Me.txtObservations.Name = "txtObservations"
        Me.txtObservations.Size = New System.Drawing.Size(513, 337)
        Me.txtObservations.TabIndex = 1
        Me.txtObservations.Text = ""
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMAJ, Me.CouperToolStripButton, Me.toolStripSeparator6, Me.CopierToolStripButton, Me.CollerToolStripButton, Me.toolStripSeparator7, Me.AnnulerStripButton, Me.retablirStripButton, Me.ToolStripSeparator10, Me.GrasStripButton, Me.ItalicStripButton, Me.soulignerStripButton, Me.ToolStripSeparator8, Me.AlignementGaucheToolstripButton, Me.centrerToolStripButton1, Me.AlignementdroitToolStripButton, Me.ToolStripSeparator9, Me.cboFontFamily, Me.cboTaille})
        Me.ToolStrip1.Location = New System.Drawing.Point(7, 38)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(542, 27)
        Me.ToolStrip1.TabIndex = 85
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnMAJ
        '
        Me.btnMAJ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMAJ.Image = CType(resources.GetObject("btnMAJ.Image"), System.Drawing.Image)
        Me.btnMAJ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMAJ.Name = "btnMAJ"
        Me.btnMAJ.Size = New System.Drawing.Size(23, 24)
        Me.btnMAJ.Text = "&Enregistrer"
        '
        'CouperToolStripButton
        '
        Me.CouperToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CouperToolStripButton.Image = CType(resources.GetObject("CouperToolStripButton.Image"), System.Drawing.Image)
        Me.CouperToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CouperToolStripButton.Name = "CouperToolStripButton"
        Me.CouperToolStripButton.Size = New System.Drawing.Size(23, 24)
        Me.CouperToolStripButton.Text = "Supprimer cette consultation"
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(6, 27)
        '
        'CopierToolStripButton
        '
        Me.CopierToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopierToolStripButton.Image = CType(resources.GetObject("CopierToolStripButton.Image"), System.Drawing.Image)
        Me.CopierToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopierToolStripButton.Name = "CopierToolStripButton"
        Me.CopierToolStripButton.Size = New System.Drawing.Size(23, 24)
        Me.CopierToolStripButton.Text = "Co&pier"
        '
        'CollerToolStripButton
        '
        Me.CollerToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CollerToolStripButton.Image = CType(resources.GetObject("CollerToolStripButton.Image"), System.Drawing.Image)
        Me.CollerToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CollerToolStripButton.Name = "CollerToolStripButton"
        Me.CollerToolStripButton.Size = New System.Drawing.Size(23, 24)
        Me.CollerToolStripButton.Text = "Co&ller"
        '
        'toolStripSeparator7
        '
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        Me.toolStripSeparator7.Size = New System.Drawing.Size(6, 27)
        '
        'AnnulerStripButton
        '
        Me.AnnulerStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AnnulerStripButton.Image = CType(resources.GetObject("AnnulerStripButton.Image"), System.Drawing.Image)
        Me.AnnulerStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AnnulerStripButton.Name = "AnnulerStripButton"
        Me.AnnulerStripButton.Size = New System.Drawing.Size(23, 24)
        Me.AnnulerStripButton.Text = "ToolStripButton9"
        Me.AnnulerStripButton.ToolTipText = "Annuler"
        '
        'retablirStripButton
        '
        Me.retablirStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.retablirStripButton.Image = CType(resources.GetObject("retablirStripButton.Image"), System.Drawing.Image)
        Me.retablirStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.retablirStripButton.Name = "retablirStripButton"
        Me.retablirStripButton.Size = New System.Drawing.Size(23, 24)
        Me.retablirStripButton.Text = "ToolStripButton10"
        Me.retablirStripButton.ToolTipText = "Refaire"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 27)
        '
        'GrasStripButton
        '
        Me.GrasStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GrasStripButton.Image = CType(resources.GetObject("GrasStripButton.Image"), System.Drawing.Image)
        Me.GrasStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrasStripButton.Name = "GrasStripButton"
        Me.GrasStripButton.Size = New System.Drawing.Size(23, 24)
        Me.GrasStripButton.Text = "ToolStripButton1"
        Me.GrasStripButton.ToolTipText = "Gras"
        '
        'ItalicStripButton
        '
        Me.ItalicStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ItalicStripButton.Image = CType(resources.GetObject("ItalicStripButton.Image"), System.Drawing.Image)
        Me.ItalicStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ItalicStripButton.Name = "ItalicStripButton"
        Me.ItalicStripButton.Size = New System.Drawing.Size(23, 24)
        Me.ItalicStripButton.Text = "ToolStripButton2"
        Me.ItalicStripButton.ToolTipText = "Italique"
        '
        'soulignerStripButton
        '
        Me.soulignerStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.soulignerStripButton.Image = CType(resources.GetObject("soulignerStripButton.Image"), System.Drawing.Image)
        Me.soulignerStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.soulignerStripButton.Name = "soulignerStripButton"
        Me.soulignerStripButton.Size = New System.Drawing.Size(23, 24)
        Me.soulignerStripButton.Text = "ToolStripButton3"
        Me.soulignerStripButton.ToolTipText = "Souligné"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 27)
        '
        'AlignementGaucheToolstripButton
        '
        Me.AlignementGaucheToolstripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignementGaucheToolstripButton.Image = CType(resources.GetObject("AlignementGaucheToolstripButton.Image"), System.Drawing.Image)
        Me.AlignementGaucheToolstripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignementGaucheToolstripButton.Name = "AlignementGaucheToolstripButton"
        Me.AlignementGaucheToolstripButton.Size = New System.Drawing.Size(23, 24)
        Me.AlignementGaucheToolstripButton.Text = "ToolStripButton1"
        Me.AlignementGaucheToolstripButton.ToolTipText = "Aligner à gauche"
        '
        'centrerToolStripButton1
        '
        Me.centrerToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.centrerToolStripButton1.Image = CType(resources.GetObject("centrerToolStripButton1.Image"), System.Drawing.Image)
        Me.centrerToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.centrerToolStripButton1.Name = "centrerToolStripButton1"
        Me.centrerToolStripButton1.Size = New System.Drawing.Size(23, 24)
        Me.centrerToolStripButton1.Text = "ToolStripButton1"
        Me.centrerToolStripButton1.ToolTipText = "Aligner au centre"
        '
        'AlignementdroitToolStripButton
        '
        Me.AlignementdroitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignementdroitToolStripButton.Image = CType(resources.GetObject("AlignementdroitToolStripButton.Image"), System.Drawing.Image)
        Me.AlignementdroitToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignementdroitToolStripButton.Name = "AlignementdroitToolStripButton"
        Me.AlignementdroitToolStripButton.Size = New System.Drawing.Size(23, 24)
        Me.AlignementdroitToolStripButton.Text = "Aligné à droite"
        Me.AlignementdroitToolStripButton.ToolTipText = "Aligner à droite"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 27)
        '
        'cboFontFamily
        '
        Me.cboFontFamily.Name = "cboFontFamily"
        Me.cboFontFamily.Size = New System.Drawing.Size(121, 27)
        '
        'cboTaille
        '
        Me.cboTaille.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22"})
        Me.cboTaille.Name = "cboTaille"
        Me.cboTaille.Size = New System.Drawing.Size(75, 27)
        '
        'ButtonRestore
        '
        Me.ButtonRestore.Location = New System.Drawing.Point(3, 439)
        Me.ButtonRestore.Name = "ButtonRestore"
        Me.ButtonRestore.Size = New System.Drawing.Size(513, 23)
        Me.ButtonRestore.TabIndex = 87
        Me.ButtonRestore.Text = "Restaurer les presets par défauts"
        Me.ButtonRestore.UseVisualStyleBackColor = True
        '
        'TextBoxtitle
        '
        Me.TextBoxtitle.Location = New System.Drawing.Point(144, 70)
        Me.TextBoxtitle.MaxLength = 50
        Me.TextBoxtitle.Name = "TextBoxtitle"
        Me.TextBoxtitle.Size = New System.Drawing.Size(372, 20)
        Me.TextBoxtitle.TabIndex = 88
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 13)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "Titre visible dans le menu :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(191, 13)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "Sélectionnez le preset à personnaliser :"
        '
        'preset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 461)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxtitle)
        Me.Controls.Add(Me.ButtonRestore)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtObservations)
        Me.Controls.Add(Me.ComboBoxPreset)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(535, 500)
        Me.MinimizeBox = False
        Me.Name = "preset"
        Me.Text = "Gestion des Presets"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBoxPreset As System.Windows.Forms.ComboBox
    Friend WithEvents txtObservations As System.Windows.Forms.RichTextBox
    Public WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnMAJ As System.Windows.Forms.ToolStripButton
    Friend WithEvents CouperToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopierToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CollerToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AnnulerStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents retablirStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GrasStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ItalicStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents soulignerStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AlignementGaucheToolstripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents centrerToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents AlignementdroitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonRestore As System.Windows.Forms.Button
    Friend WithEvents TextBoxtitle As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboFontFamily As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cboTaille As System.Windows.Forms.ToolStripComboBox
End Class
