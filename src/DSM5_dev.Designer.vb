<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DSM5_dev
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DSM5_dev))
        Me.txtAxe = New System.Windows.Forms.TextBox()
        Me.txtCle = New System.Windows.Forms.TextBox()
        Me.lblCle3 = New System.Windows.Forms.Label()
        Me.lblCle2 = New System.Windows.Forms.Label()
        Me.lblCle1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtDiag = New System.Windows.Forms.TextBox()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopierToutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.btnAjouter = New System.Windows.Forms.ToolStripButton()
        Me.btnModifier = New System.Windows.Forms.ToolStripButton()
        Me.btnSupprimer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TxtDescriptif = New System.Windows.Forms.TextBox()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.lblCode1 = New System.Windows.Forms.Label()
        Me.lblCode2 = New System.Windows.Forms.Label()
        Me.lblCode3 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblDiag1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton_Diag1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblDiag2 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton_diag2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblDiag3 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton_diag3 = New System.Windows.Forms.ToolStripButton()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtAxe
        '
        Me.txtAxe.BackColor = System.Drawing.SystemColors.Info
        Me.txtAxe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAxe.Location = New System.Drawing.Point(51, 43)
        Me.txtAxe.Multiline = True
        Me.txtAxe.Name = "txtAxe"
        Me.txtAxe.ReadOnly = True
        Me.txtAxe.Size = New System.Drawing.Size(66, 29)
        Me.txtAxe.TabIndex = 120
        Me.txtAxe.TabStop = False
        Me.txtAxe.Text = "txtAxe"
        Me.txtAxe.Visible = False
        '
        'txtCle
        '
        Me.txtCle.BackColor = System.Drawing.SystemColors.Info
        Me.txtCle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCle.Location = New System.Drawing.Point(145, 43)
        Me.txtCle.Multiline = True
        Me.txtCle.Name = "txtCle"
        Me.txtCle.ReadOnly = True
        Me.txtCle.Size = New System.Drawing.Size(66, 29)
        Me.txtCle.TabIndex = 119
        Me.txtCle.TabStop = False
        Me.txtCle.Text = "txtCle"
        Me.txtCle.Visible = False
        '
        'lblCle3
        '
        Me.lblCle3.BackColor = System.Drawing.SystemColors.Window
        Me.lblCle3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCle3.Location = New System.Drawing.Point(237, 97)
        Me.lblCle3.Name = "lblCle3"
        Me.lblCle3.Size = New System.Drawing.Size(66, 28)
        Me.lblCle3.TabIndex = 118
        Me.lblCle3.Text = "lblCle3"
        Me.lblCle3.Visible = False
        '
        'lblCle2
        '
        Me.lblCle2.BackColor = System.Drawing.SystemColors.Window
        Me.lblCle2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCle2.Location = New System.Drawing.Point(145, 97)
        Me.lblCle2.Name = "lblCle2"
        Me.lblCle2.Size = New System.Drawing.Size(66, 28)
        Me.lblCle2.TabIndex = 117
        Me.lblCle2.Text = "lblCle2"
        Me.lblCle2.Visible = False
        '
        'lblCle1
        '
        Me.lblCle1.BackColor = System.Drawing.SystemColors.Window
        Me.lblCle1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCle1.Location = New System.Drawing.Point(51, 97)
        Me.lblCle1.Name = "lblCle1"
        Me.lblCle1.Size = New System.Drawing.Size(66, 28)
        Me.lblCle1.TabIndex = 116
        Me.lblCle1.Text = "lblCle1"
        Me.lblCle1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtDiag)
        Me.Panel1.Controls.Add(Me.txtCode)
        Me.Panel1.Location = New System.Drawing.Point(197, 175)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(563, 70)
        Me.Panel1.TabIndex = 123
        Me.Panel1.Visible = False
        '
        'txtDiag
        '
        Me.txtDiag.BackColor = System.Drawing.SystemColors.Info
        Me.txtDiag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiag.Location = New System.Drawing.Point(136, 13)
        Me.txtDiag.Multiline = True
        Me.txtDiag.Name = "txtDiag"
        Me.txtDiag.ReadOnly = True
        Me.txtDiag.Size = New System.Drawing.Size(415, 40)
        Me.txtDiag.TabIndex = 102
        Me.txtDiag.TabStop = False
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.SystemColors.Info
        Me.txtCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.Location = New System.Drawing.Point(25, 13)
        Me.txtCode.Multiline = True
        Me.txtCode.Name = "txtCode"
        Me.txtCode.ReadOnly = True
        Me.txtCode.Size = New System.Drawing.Size(91, 40)
        Me.txtCode.TabIndex = 104
        Me.txtCode.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopierToutToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(112, 26)
        '
        'CopierToutToolStripMenuItem
        '
        Me.CopierToutToolStripMenuItem.Name = "CopierToutToolStripMenuItem"
        Me.CopierToutToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.CopierToutToolStripMenuItem.Text = "Copier Tout"
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.ToolStrip3)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.SplitContainer1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lblCode1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lblCode2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lblCode3)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(1003, 450)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(1003, 555)
        Me.ToolStripContainer1.TabIndex = 124
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip2)
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAjouter, Me.btnModifier, Me.btnSupprimer, Me.ToolStripButton4})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(220, 55)
        Me.ToolStrip3.TabIndex = 0
        '
        'btnAjouter
        '
        Me.btnAjouter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAjouter.Image = CType(resources.GetObject("btnAjouter.Image"), System.Drawing.Image)
        Me.btnAjouter.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAjouter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAjouter.Name = "btnAjouter"
        Me.btnAjouter.Size = New System.Drawing.Size(52, 52)
        Me.btnAjouter.Text = "Ajouter un nouveau diagnostic"
        Me.btnAjouter.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnAjouter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnModifier
        '
        Me.btnModifier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnModifier.Image = CType(resources.GetObject("btnModifier.Image"), System.Drawing.Image)
        Me.btnModifier.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnModifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModifier.Name = "btnModifier"
        Me.btnModifier.Size = New System.Drawing.Size(52, 52)
        Me.btnModifier.Text = "Modifier le diagnostic"
        '
        'btnSupprimer
        '
        Me.btnSupprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSupprimer.Image = CType(resources.GetObject("btnSupprimer.Image"), System.Drawing.Image)
        Me.btnSupprimer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSupprimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSupprimer.Name = "btnSupprimer"
        Me.btnSupprimer.Size = New System.Drawing.Size(52, 52)
        Me.btnSupprimer.Text = "Supprimer le diagnostic"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(52, 52)
        Me.ToolStripButton4.Text = "Enregistrer les diagnostics pour ce patient"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1003, 450)
        Me.SplitContainer1.SplitterDistance = 418
        Me.SplitContainer1.TabIndex = 0
        '
        'TreeView
        '
        Me.TreeView.BackColor = System.Drawing.SystemColors.Info
        Me.TreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.TreeView.ImageIndex = 0
        Me.TreeView.ImageList = Me.ImageList1
        Me.TreeView.Indent = 25
        Me.TreeView.ItemHeight = 16
        Me.TreeView.LineColor = System.Drawing.Color.RoyalBlue
        Me.TreeView.Location = New System.Drawing.Point(0, 0)
        Me.TreeView.MinimumSize = New System.Drawing.Size(4, 100)
        Me.TreeView.Name = "TreeView"
        Me.TreeView.SelectedImageIndex = 0
        Me.TreeView.Size = New System.Drawing.Size(418, 450)
        Me.TreeView.TabIndex = 123
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "icons8-book-50 (1).png")
        Me.ImageList1.Images.SetKeyName(1, "icons8-open-book-25.png")
        Me.ImageList1.Images.SetKeyName(2, "icons8-book-24 (1).png")
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TxtDescriptif)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TxtNotes)
        Me.SplitContainer2.Size = New System.Drawing.Size(581, 450)
        Me.SplitContainer2.SplitterDistance = 213
        Me.SplitContainer2.TabIndex = 0
        '
        'TxtDescriptif
        '
        Me.TxtDescriptif.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtDescriptif.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDescriptif.Location = New System.Drawing.Point(0, 0)
        Me.TxtDescriptif.Multiline = True
        Me.TxtDescriptif.Name = "TxtDescriptif"
        Me.TxtDescriptif.ReadOnly = True
        Me.TxtDescriptif.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtDescriptif.Size = New System.Drawing.Size(581, 213)
        Me.TxtDescriptif.TabIndex = 115
        '
        'TxtNotes
        '
        Me.TxtNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtNotes.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNotes.Location = New System.Drawing.Point(0, 0)
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.ReadOnly = True
        Me.TxtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtNotes.Size = New System.Drawing.Size(581, 233)
        Me.TxtNotes.TabIndex = 116
        '
        'lblCode1
        '
        Me.lblCode1.BackColor = System.Drawing.SystemColors.Window
        Me.lblCode1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCode1.Location = New System.Drawing.Point(728, 73)
        Me.lblCode1.Name = "lblCode1"
        Me.lblCode1.Size = New System.Drawing.Size(66, 28)
        Me.lblCode1.TabIndex = 1
        '
        'lblCode2
        '
        Me.lblCode2.BackColor = System.Drawing.SystemColors.Window
        Me.lblCode2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCode2.Location = New System.Drawing.Point(728, 114)
        Me.lblCode2.Name = "lblCode2"
        Me.lblCode2.Size = New System.Drawing.Size(66, 28)
        Me.lblCode2.TabIndex = 4
        '
        'lblCode3
        '
        Me.lblCode3.BackColor = System.Drawing.SystemColors.Window
        Me.lblCode3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCode3.Location = New System.Drawing.Point(728, 163)
        Me.lblCode3.Name = "lblCode3"
        Me.lblCode3.Size = New System.Drawing.Size(66, 28)
        Me.lblCode3.TabIndex = 8
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lblDiag1, Me.ToolStripButton_Diag1, Me.ToolStripSeparator1, Me.ToolStripLabel3, Me.lblDiag2, Me.ToolStripButton_diag2})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(966, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripLabel1.Text = "Diagnostic principal :"
        '
        'lblDiag1
        '
        Me.lblDiag1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiag1.Name = "lblDiag1"
        Me.lblDiag1.ReadOnly = True
        Me.lblDiag1.Size = New System.Drawing.Size(350, 25)
        '
        'ToolStripButton_Diag1
        '
        Me.ToolStripButton_Diag1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Diag1.Image = CType(resources.GetObject("ToolStripButton_Diag1.Image"), System.Drawing.Image)
        Me.ToolStripButton_Diag1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Diag1.Name = "ToolStripButton_Diag1"
        Me.ToolStripButton_Diag1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_Diag1.Text = "Détail du diagnostic"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripLabel3.Text = "Comorbidité :"
        '
        'lblDiag2
        '
        Me.lblDiag2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiag2.Name = "lblDiag2"
        Me.lblDiag2.ReadOnly = True
        Me.lblDiag2.Size = New System.Drawing.Size(350, 25)
        '
        'ToolStripButton_diag2
        '
        Me.ToolStripButton_diag2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_diag2.Image = CType(resources.GetObject("ToolStripButton_diag2.Image"), System.Drawing.Image)
        Me.ToolStripButton_diag2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_diag2.Name = "ToolStripButton_diag2"
        Me.ToolStripButton_diag2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_diag2.Text = "Détail du diagnostic"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.lblDiag3, Me.ToolStripButton_diag3})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 25)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(729, 25)
        Me.ToolStrip2.TabIndex = 1
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(161, 22)
        Me.ToolStripLabel2.Text = "Trouble personnalité / Autre :"
        '
        'lblDiag3
        '
        Me.lblDiag3.Name = "lblDiag3"
        Me.lblDiag3.ReadOnly = True
        Me.lblDiag3.Size = New System.Drawing.Size(500, 25)
        '
        'ToolStripButton_diag3
        '
        Me.ToolStripButton_diag3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_diag3.Image = CType(resources.GetObject("ToolStripButton_diag3.Image"), System.Drawing.Image)
        Me.ToolStripButton_diag3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_diag3.Name = "ToolStripButton_diag3"
        Me.ToolStripButton_diag3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_diag3.Text = "Détail du diagnostic"
        '
        'DSM5_dev
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1003, 555)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtAxe)
        Me.Controls.Add(Me.txtCle)
        Me.Controls.Add(Me.lblCle3)
        Me.Controls.Add(Me.lblCle2)
        Me.Controls.Add(Me.lblCle1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DSM5_dev"
        Me.Text = "Outil Diagnostic des Troubles mentaux DSM-V (usage personnel)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAxe As System.Windows.Forms.TextBox
    Friend WithEvents txtCle As System.Windows.Forms.TextBox
    Friend WithEvents lblCle3 As System.Windows.Forms.Label
    Friend WithEvents lblCle2 As System.Windows.Forms.Label
    Friend WithEvents lblCle1 As System.Windows.Forms.Label
    Friend WithEvents txtDiag As System.Windows.Forms.TextBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopierToutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeView As System.Windows.Forms.TreeView
    Friend WithEvents lblCode1 As System.Windows.Forms.Label
    Friend WithEvents lblCode2 As System.Windows.Forms.Label
    Friend WithEvents lblCode3 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAjouter As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnModifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSupprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Diag1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_diag2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_diag3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TxtDescriptif As System.Windows.Forms.TextBox
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblDiag1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents lblDiag2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents lblDiag3 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
