<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDSM4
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDSM4))
            Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
            Me.txtDiag = New System.Windows.Forms.TextBox()
            Me.txtCode = New System.Windows.Forms.TextBox()
            Me.lblCle1 = New System.Windows.Forms.Label()
            Me.lblCle2 = New System.Windows.Forms.Label()
            Me.lblCle3 = New System.Windows.Forms.Label()
            Me.txtCle = New System.Windows.Forms.TextBox()
            Me.txtAxe = New System.Windows.Forms.TextBox()
            Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.CopierToutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.Panel1 = New System.Windows.Forms.Panel()
            Me.lblCode3 = New System.Windows.Forms.Label()
            Me.lblCode2 = New System.Windows.Forms.Label()
            Me.lblCode1 = New System.Windows.Forms.Label()
            Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
            Me.TreeView = New System.Windows.Forms.TreeView()
            Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
            Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
            Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
            Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
            Me.btnAjouter = New System.Windows.Forms.Button()
            Me.btnSupprimer = New System.Windows.Forms.Button()
            Me.btnModifier = New System.Windows.Forms.Button()
            Me.btnFermer = New System.Windows.Forms.Button()
            Me.lblDiag1 = New System.Windows.Forms.Label()
            Me.lblDiag2 = New System.Windows.Forms.Label()
            Me.lblDiag3 = New System.Windows.Forms.Label()
            Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
            Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
            Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.ContextMenuStrip1.SuspendLayout()
            Me.Panel1.SuspendLayout()
            CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SplitContainer1.Panel1.SuspendLayout()
            Me.SplitContainer1.Panel2.SuspendLayout()
            Me.SplitContainer1.SuspendLayout()
            Me.TableLayoutPanel1.SuspendLayout()
            Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
            Me.ToolStripContainer1.ContentPanel.SuspendLayout()
            Me.ToolStripContainer1.SuspendLayout()
            Me.ToolStrip1.SuspendLayout()
            Me.SuspendLayout()
            '
            'ImageList
            '
            Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
            Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
            Me.ImageList.Images.SetKeyName(0, "Livre fermé.gif")
            Me.ImageList.Images.SetKeyName(1, "Livre ouvert.gif")
            Me.ImageList.Images.SetKeyName(2, "icons8-book-24 (1).png")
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
            'lblCle1
            '
            Me.lblCle1.BackColor = System.Drawing.SystemColors.Window
            Me.lblCle1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblCle1.Location = New System.Drawing.Point(60, 110)
            Me.lblCle1.Name = "lblCle1"
            Me.lblCle1.Size = New System.Drawing.Size(66, 28)
            Me.lblCle1.TabIndex = 105
            Me.lblCle1.Text = "lblCle1"
            Me.lblCle1.Visible = False
            '
            'lblCle2
            '
            Me.lblCle2.BackColor = System.Drawing.SystemColors.Window
            Me.lblCle2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblCle2.Location = New System.Drawing.Point(154, 110)
            Me.lblCle2.Name = "lblCle2"
            Me.lblCle2.Size = New System.Drawing.Size(66, 28)
            Me.lblCle2.TabIndex = 106
            Me.lblCle2.Text = "lblCle2"
            Me.lblCle2.Visible = False
            '
            'lblCle3
            '
            Me.lblCle3.BackColor = System.Drawing.SystemColors.Window
            Me.lblCle3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblCle3.Location = New System.Drawing.Point(246, 110)
            Me.lblCle3.Name = "lblCle3"
            Me.lblCle3.Size = New System.Drawing.Size(66, 28)
            Me.lblCle3.TabIndex = 107
            Me.lblCle3.Text = "lblCle3"
            Me.lblCle3.Visible = False
            '
            'txtCle
            '
            Me.txtCle.BackColor = System.Drawing.SystemColors.Info
            Me.txtCle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtCle.Location = New System.Drawing.Point(154, 56)
            Me.txtCle.Multiline = True
            Me.txtCle.Name = "txtCle"
            Me.txtCle.ReadOnly = True
            Me.txtCle.Size = New System.Drawing.Size(66, 29)
            Me.txtCle.TabIndex = 108
            Me.txtCle.TabStop = False
            Me.txtCle.Text = "txtCle"
            Me.txtCle.Visible = False
            '
            'txtAxe
            '
            Me.txtAxe.BackColor = System.Drawing.SystemColors.Info
            Me.txtAxe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtAxe.Location = New System.Drawing.Point(60, 56)
            Me.txtAxe.Multiline = True
            Me.txtAxe.Name = "txtAxe"
            Me.txtAxe.ReadOnly = True
            Me.txtAxe.Size = New System.Drawing.Size(66, 29)
            Me.txtAxe.TabIndex = 109
            Me.txtAxe.TabStop = False
            Me.txtAxe.Text = "txtAxe"
            Me.txtAxe.Visible = False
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
            'Panel1
            '
            Me.Panel1.Controls.Add(Me.txtDiag)
            Me.Panel1.Controls.Add(Me.txtCode)
            Me.Panel1.Location = New System.Drawing.Point(15, 169)
            Me.Panel1.Name = "Panel1"
            Me.Panel1.Size = New System.Drawing.Size(563, 70)
            Me.Panel1.TabIndex = 115
            Me.Panel1.Visible = False
            '
            'lblCode3
            '
            Me.lblCode3.BackColor = System.Drawing.SystemColors.Window
            Me.lblCode3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblCode3.Location = New System.Drawing.Point(429, 122)
            Me.lblCode3.Name = "lblCode3"
            Me.lblCode3.Size = New System.Drawing.Size(66, 28)
            Me.lblCode3.TabIndex = 8
            '
            'lblCode2
            '
            Me.lblCode2.BackColor = System.Drawing.SystemColors.Window
            Me.lblCode2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblCode2.Location = New System.Drawing.Point(432, 57)
            Me.lblCode2.Name = "lblCode2"
            Me.lblCode2.Size = New System.Drawing.Size(66, 28)
            Me.lblCode2.TabIndex = 4
            '
            'lblCode1
            '
            Me.lblCode1.BackColor = System.Drawing.SystemColors.Window
            Me.lblCode1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblCode1.Location = New System.Drawing.Point(432, 19)
            Me.lblCode1.Name = "lblCode1"
            Me.lblCode1.Size = New System.Drawing.Size(66, 28)
            Me.lblCode1.TabIndex = 1
            '
            'SplitContainer1
            '
            Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
            Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
            Me.SplitContainer1.Name = "SplitContainer1"
            Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
            '
            'SplitContainer1.Panel1
            '
            Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView)
            '
            'SplitContainer1.Panel2
            '
            Me.SplitContainer1.Panel2.Controls.Add(Me.LinkLabel3)
            Me.SplitContainer1.Panel2.Controls.Add(Me.LinkLabel2)
            Me.SplitContainer1.Panel2.Controls.Add(Me.LinkLabel1)
            Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
            Me.SplitContainer1.Panel2.Controls.Add(Me.lblDiag1)
            Me.SplitContainer1.Panel2.Controls.Add(Me.lblDiag2)
            Me.SplitContainer1.Panel2.Controls.Add(Me.lblDiag3)
            Me.SplitContainer1.Size = New System.Drawing.Size(613, 584)
            Me.SplitContainer1.SplitterDistance = 405
            Me.SplitContainer1.TabIndex = 116
            '
            'TreeView
            '
            Me.TreeView.BackColor = System.Drawing.SystemColors.Info
            Me.TreeView.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TreeView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.TreeView.ForeColor = System.Drawing.SystemColors.MenuHighlight
            Me.TreeView.ImageIndex = 0
            Me.TreeView.ImageList = Me.ImageList
            Me.TreeView.Indent = 25
            Me.TreeView.ItemHeight = 16
            Me.TreeView.LineColor = System.Drawing.Color.RoyalBlue
            Me.TreeView.Location = New System.Drawing.Point(0, 0)
            Me.TreeView.MinimumSize = New System.Drawing.Size(4, 100)
            Me.TreeView.Name = "TreeView"
            Me.TreeView.SelectedImageIndex = 0
            Me.TreeView.Size = New System.Drawing.Size(613, 405)
            Me.TreeView.TabIndex = 115
            '
            'LinkLabel3
            '
            Me.LinkLabel3.AutoSize = True
            Me.LinkLabel3.DisabledLinkColor = System.Drawing.Color.Gray
            Me.LinkLabel3.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            Me.LinkLabel3.Location = New System.Drawing.Point(3, 94)
            Me.LinkLabel3.Name = "LinkLabel3"
            Me.LinkLabel3.Size = New System.Drawing.Size(266, 13)
            Me.LinkLabel3.TabIndex = 15
            Me.LinkLabel3.TabStop = True
            Me.LinkLabel3.Text = "Trouble de la personnalité / Autre situation (ex- Axe 2) :"
            '
            'LinkLabel2
            '
            Me.LinkLabel2.AutoSize = True
            Me.LinkLabel2.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            Me.LinkLabel2.Location = New System.Drawing.Point(4, 48)
            Me.LinkLabel2.Name = "LinkLabel2"
            Me.LinkLabel2.Size = New System.Drawing.Size(80, 13)
            Me.LinkLabel2.TabIndex = 14
            Me.LinkLabel2.TabStop = True
            Me.LinkLabel2.Text = "Co-occurence :"
            '
            'LinkLabel1
            '
            Me.LinkLabel1.AutoSize = True
            Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            Me.LinkLabel1.Location = New System.Drawing.Point(4, 6)
            Me.LinkLabel1.Name = "LinkLabel1"
            Me.LinkLabel1.Size = New System.Drawing.Size(63, 13)
            Me.LinkLabel1.TabIndex = 13
            Me.LinkLabel1.TabStop = True
            Me.LinkLabel1.Text = "Diagnostic :"
            '
            'TableLayoutPanel1
            '
            Me.TableLayoutPanel1.ColumnCount = 4
            Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
            Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
            Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
            Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel1.Controls.Add(Me.btnAjouter, 0, 0)
            Me.TableLayoutPanel1.Controls.Add(Me.btnSupprimer, 2, 0)
            Me.TableLayoutPanel1.Controls.Add(Me.btnModifier, 1, 0)
            Me.TableLayoutPanel1.Controls.Add(Me.btnFermer, 3, 0)
            Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 138)
            Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
            Me.TableLayoutPanel1.RowCount = 1
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel1.Size = New System.Drawing.Size(613, 37)
            Me.TableLayoutPanel1.TabIndex = 6
            '
            'btnAjouter
            '
            Me.btnAjouter.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.btnAjouter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.btnAjouter.Location = New System.Drawing.Point(3, 3)
            Me.btnAjouter.Name = "btnAjouter"
            Me.btnAjouter.Size = New System.Drawing.Size(94, 30)
            Me.btnAjouter.TabIndex = 16
            Me.btnAjouter.Text = "&Ajouter"
            Me.btnAjouter.UseVisualStyleBackColor = True
            '
            'btnSupprimer
            '
            Me.btnSupprimer.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.btnSupprimer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.btnSupprimer.ImageAlign = System.Drawing.ContentAlignment.TopCenter
            Me.btnSupprimer.Location = New System.Drawing.Point(203, 3)
            Me.btnSupprimer.Name = "btnSupprimer"
            Me.btnSupprimer.Size = New System.Drawing.Size(94, 30)
            Me.btnSupprimer.TabIndex = 15
            Me.btnSupprimer.Text = "&Supprimer"
            Me.btnSupprimer.UseVisualStyleBackColor = True
            '
            'btnModifier
            '
            Me.btnModifier.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.btnModifier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.btnModifier.Location = New System.Drawing.Point(103, 3)
            Me.btnModifier.Name = "btnModifier"
            Me.btnModifier.Size = New System.Drawing.Size(94, 30)
            Me.btnModifier.TabIndex = 110
            Me.btnModifier.Text = "&Modifier"
            Me.btnModifier.UseVisualStyleBackColor = True
            '
            'btnFermer
            '
            Me.btnFermer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnFermer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.btnFermer.Location = New System.Drawing.Point(303, 3)
            Me.btnFermer.Name = "btnFermer"
            Me.btnFermer.Size = New System.Drawing.Size(307, 31)
            Me.btnFermer.TabIndex = 17
            Me.btnFermer.Text = "Reporter sur la fiche Patient"
            Me.btnFermer.UseVisualStyleBackColor = True
            '
            'lblDiag1
            '
            Me.lblDiag1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lblDiag1.BackColor = System.Drawing.SystemColors.Window
            Me.lblDiag1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblDiag1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblDiag1.Location = New System.Drawing.Point(7, 24)
            Me.lblDiag1.Name = "lblDiag1"
            Me.lblDiag1.Size = New System.Drawing.Size(594, 20)
            Me.lblDiag1.TabIndex = 2
            Me.lblDiag1.Text = ""
            '
            'lblDiag2
            '
            Me.lblDiag2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lblDiag2.BackColor = System.Drawing.SystemColors.Window
            Me.lblDiag2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblDiag2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblDiag2.Location = New System.Drawing.Point(7, 65)
            Me.lblDiag2.Name = "lblDiag2"
            Me.lblDiag2.Size = New System.Drawing.Size(594, 20)
            Me.lblDiag2.TabIndex = 5
            '
            'lblDiag3
            '
            Me.lblDiag3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lblDiag3.BackColor = System.Drawing.SystemColors.Window
            Me.lblDiag3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblDiag3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblDiag3.Location = New System.Drawing.Point(6, 112)
            Me.lblDiag3.Name = "lblDiag3"
            Me.lblDiag3.Size = New System.Drawing.Size(595, 20)
            Me.lblDiag3.TabIndex = 9
            '
            'ToolStripContainer1
            '
            '
            'ToolStripContainer1.BottomToolStripPanel
            '
            Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.ToolStrip1)
            '
            'ToolStripContainer1.ContentPanel
            '
            Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.SplitContainer1)
            Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(613, 584)
            Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ToolStripContainer1.LeftToolStripPanelVisible = False
            Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStripContainer1.Name = "ToolStripContainer1"
            Me.ToolStripContainer1.RightToolStripPanelVisible = False
            Me.ToolStripContainer1.Size = New System.Drawing.Size(613, 609)
            Me.ToolStripContainer1.TabIndex = 117
            Me.ToolStripContainer1.Text = "ToolStripContainer1"
            Me.ToolStripContainer1.TopToolStripPanelVisible = False
            '
            'ToolStrip1
            '
            Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripLabel1})
            Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(313, 25)
            Me.ToolStrip1.TabIndex = 0
            '
            'ToolStripButton1
            '
            Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
            Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.ToolStripButton1.Name = "ToolStripButton1"
            Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
            Me.ToolStripButton1.Text = "Voir la vidéo d'auto-formation"
            '
            'ToolStripLabel1
            '
            Me.ToolStripLabel1.Name = "ToolStripLabel1"
            Me.ToolStripLabel1.Size = New System.Drawing.Size(272, 22)
            Me.ToolStripLabel1.Text = "Cliquez sur le champ que vous souhaitez modifier."
            '
            'ToolStripSeparator1
            '
            Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
            Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
            '
            'frmDSM4
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(613, 609)
            Me.Controls.Add(Me.ToolStripContainer1)
            Me.Controls.Add(Me.txtAxe)
            Me.Controls.Add(Me.txtCle)
            Me.Controls.Add(Me.lblCode1)
            Me.Controls.Add(Me.lblCle3)
            Me.Controls.Add(Me.lblCode2)
            Me.Controls.Add(Me.lblCle2)
            Me.Controls.Add(Me.lblCle1)
            Me.Controls.Add(Me.lblCode3)
            Me.Controls.Add(Me.Panel1)
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.MinimumSize = New System.Drawing.Size(568, 648)
            Me.Name = "frmDSM4"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Diagnostic des troubles mentaux"
            Me.ContextMenuStrip1.ResumeLayout(False)
            Me.Panel1.ResumeLayout(False)
            Me.Panel1.PerformLayout()
            Me.SplitContainer1.Panel1.ResumeLayout(False)
            Me.SplitContainer1.Panel2.ResumeLayout(False)
            Me.SplitContainer1.Panel2.PerformLayout()
            CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.SplitContainer1.ResumeLayout(False)
            Me.TableLayoutPanel1.ResumeLayout(False)
            Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
            Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
            Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
            Me.ToolStripContainer1.ResumeLayout(False)
            Me.ToolStripContainer1.PerformLayout()
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents ImageList As System.Windows.Forms.ImageList
        Friend WithEvents txtDiag As System.Windows.Forms.TextBox
        Friend WithEvents txtCode As System.Windows.Forms.TextBox
        Friend WithEvents lblCle1 As System.Windows.Forms.Label
        Friend WithEvents lblCle2 As System.Windows.Forms.Label
        Friend WithEvents lblCle3 As System.Windows.Forms.Label
        Friend WithEvents txtCle As System.Windows.Forms.TextBox
        Friend WithEvents txtAxe As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopierToutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblCode3 As System.Windows.Forms.Label
    Friend WithEvents lblCode2 As System.Windows.Forms.Label
    Friend WithEvents lblCode1 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblDiag3 As System.Windows.Forms.Label
    Friend WithEvents TreeView As System.Windows.Forms.TreeView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAjouter As System.Windows.Forms.Button
    Friend WithEvents btnSupprimer As System.Windows.Forms.Button
    Friend WithEvents btnModifier As System.Windows.Forms.Button
    Friend WithEvents btnFermer As System.Windows.Forms.Button
    Friend WithEvents lblDiag1 As System.Windows.Forms.Label
    Friend WithEvents lblDiag2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
