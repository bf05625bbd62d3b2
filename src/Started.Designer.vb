<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Started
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Started))
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label_ligne2 = New System.Windows.Forms.Label()
        Me.Label_ligne1_gras = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Btn_precedent4 = New System.Windows.Forms.Button()
        Me.Btn_next4 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtcabinet_site = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtcabinet_email = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtcabinet_adeli = New System.Windows.Forms.TextBox()
        Me.txtcabinet_siren = New System.Windows.Forms.TextBox()
        Me.txtcabinet_tel = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtcabinet_adresse = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtcabinet_titre = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtcabinet_nom = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Btn_next3 = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.chk_liberal = New System.Windows.Forms.CheckBox()
        Me.txtbox_devise = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chk_pratiques = New System.Windows.Forms.CheckBox()
        Me.chk_dsm = New System.Windows.Forms.CheckBox()
        Me.chk_docpatient = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.chk_masktel = New System.Windows.Forms.CheckBox()
        Me.chk_last = New System.Windows.Forms.CheckBox()
        Me.chk_first = New System.Windows.Forms.CheckBox()
        Me.chk_approche = New System.Windows.Forms.CheckBox()
        Me.chk_diagnostic = New System.Windows.Forms.CheckBox()
        Me.chk_origine = New System.Windows.Forms.CheckBox()
        Me.chk_correspondant = New System.Windows.Forms.CheckBox()
        Me.chk_zip = New System.Windows.Forms.CheckBox()
        Me.chk_age = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btn_next2 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.mdp2 = New System.Windows.Forms.TextBox()
        Me.mdp1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btn_SaveFile = New System.Windows.Forms.Button()
        Me.Label_panel = New System.Windows.Forms.Label()
        Me.Panel1_CGU = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Btn_refuse = New System.Windows.Forms.Button()
        Me.Btn_Accepte = New System.Windows.Forms.Button()
        Me.TextBox_licenceEULA = New System.Windows.Forms.TextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel1_CGU.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_ligne2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_ligne1_gras)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_panel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1_CGU)
        Me.SplitContainer1.Size = New System.Drawing.Size(485, 404)
        Me.SplitContainer1.SplitterDistance = 71
        Me.SplitContainer1.TabIndex = 0
        '
        'Label_ligne2
        '
        Me.Label_ligne2.AutoSize = True
        Me.Label_ligne2.Location = New System.Drawing.Point(13, 36)
        Me.Label_ligne2.Name = "Label_ligne2"
        Me.Label_ligne2.Size = New System.Drawing.Size(438, 13)
        Me.Label_ligne2.TabIndex = 1
        Me.Label_ligne2.Text = "Merci de lire les termes du contrat de licence avant de créer une nouvelle base de" & _
            " données"
        '
        'Label_ligne1_gras
        '
        Me.Label_ligne1_gras.AutoSize = True
        Me.Label_ligne1_gras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ligne1_gras.Location = New System.Drawing.Point(13, 13)
        Me.Label_ligne1_gras.Name = "Label_ligne1_gras"
        Me.Label_ligne1_gras.Size = New System.Drawing.Size(111, 13)
        Me.Label_ligne1_gras.TabIndex = 0
        Me.Label_ligne1_gras.Text = "Contrat de licence"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TextBox1)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(485, 329)
        Me.Panel5.TabIndex = 6
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 28)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(461, 221)
        Me.TextBox1.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(335, 292)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(124, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Fermer l'assistant"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Btn_precedent4)
        Me.Panel4.Controls.Add(Me.Btn_next4)
        Me.Panel4.Controls.Add(Me.GroupBox5)
        Me.Panel4.Location = New System.Drawing.Point(122, 135)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(200, 100)
        Me.Panel4.TabIndex = 5
        '
        'Btn_precedent4
        '
        Me.Btn_precedent4.Location = New System.Drawing.Point(313, 294)
        Me.Btn_precedent4.Name = "Btn_precedent4"
        Me.Btn_precedent4.Size = New System.Drawing.Size(75, 23)
        Me.Btn_precedent4.TabIndex = 9
        Me.Btn_precedent4.Text = "< Précédent"
        Me.Btn_precedent4.UseVisualStyleBackColor = True
        '
        'Btn_next4
        '
        Me.Btn_next4.Location = New System.Drawing.Point(394, 294)
        Me.Btn_next4.Name = "Btn_next4"
        Me.Btn_next4.Size = New System.Drawing.Size(75, 23)
        Me.Btn_next4.TabIndex = 8
        Me.Btn_next4.Text = "Suivant >"
        Me.Btn_next4.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtcabinet_site)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_email)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_adeli)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_siren)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_tel)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_adresse)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_titre)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_nom)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(5, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(468, 238)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Informations pour établir vos factures"
        '
        'txtcabinet_site
        '
        Me.txtcabinet_site.Location = New System.Drawing.Point(112, 200)
        Me.txtcabinet_site.Name = "txtcabinet_site"
        Me.txtcabinet_site.Size = New System.Drawing.Size(341, 21)
        Me.txtcabinet_site.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 205)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(88, 13)
        Me.Label24.TabIndex = 10
        Me.Label24.Text = "Site Internet :"
        '
        'txtcabinet_email
        '
        Me.txtcabinet_email.Location = New System.Drawing.Point(112, 169)
        Me.txtcabinet_email.Name = "txtcabinet_email"
        Me.txtcabinet_email.Size = New System.Drawing.Size(341, 21)
        Me.txtcabinet_email.TabIndex = 9
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 177)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 13)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "e-mail :"
        '
        'txtcabinet_adeli
        '
        Me.txtcabinet_adeli.Location = New System.Drawing.Point(360, 135)
        Me.txtcabinet_adeli.Name = "txtcabinet_adeli"
        Me.txtcabinet_adeli.Size = New System.Drawing.Size(93, 21)
        Me.txtcabinet_adeli.TabIndex = 7
        '
        'txtcabinet_siren
        '
        Me.txtcabinet_siren.Location = New System.Drawing.Point(112, 135)
        Me.txtcabinet_siren.Name = "txtcabinet_siren"
        Me.txtcabinet_siren.Size = New System.Drawing.Size(136, 21)
        Me.txtcabinet_siren.TabIndex = 6
        '
        'txtcabinet_tel
        '
        Me.txtcabinet_tel.Location = New System.Drawing.Point(112, 106)
        Me.txtcabinet_tel.Name = "txtcabinet_tel"
        Me.txtcabinet_tel.Size = New System.Drawing.Size(130, 21)
        Me.txtcabinet_tel.TabIndex = 4
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(254, 143)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(100, 13)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Numéro ADELI :"
        '
        'txtcabinet_adresse
        '
        Me.txtcabinet_adresse.Location = New System.Drawing.Point(112, 79)
        Me.txtcabinet_adresse.Name = "txtcabinet_adresse"
        Me.txtcabinet_adresse.Size = New System.Drawing.Size(341, 21)
        Me.txtcabinet_adresse.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 143)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "SIREN :"
        '
        'txtcabinet_titre
        '
        Me.txtcabinet_titre.Location = New System.Drawing.Point(112, 52)
        Me.txtcabinet_titre.Name = "txtcabinet_titre"
        Me.txtcabinet_titre.Size = New System.Drawing.Size(341, 21)
        Me.txtcabinet_titre.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 109)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(79, 13)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Téléphone : "
        '
        'txtcabinet_nom
        '
        Me.txtcabinet_nom.Location = New System.Drawing.Point(112, 25)
        Me.txtcabinet_nom.Name = "txtcabinet_nom"
        Me.txtcabinet_nom.Size = New System.Drawing.Size(341, 21)
        Me.txtcabinet_nom.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Prénom Nom :"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 82)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(66, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Adresse : "
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 55)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Votre Titre :"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Btn_next3)
        Me.Panel3.Controls.Add(Me.GroupBox9)
        Me.Panel3.Controls.Add(Me.GroupBox11)
        Me.Panel3.Location = New System.Drawing.Point(34, 160)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(69, 101)
        Me.Panel3.TabIndex = 4
        '
        'Btn_next3
        '
        Me.Btn_next3.Location = New System.Drawing.Point(390, 297)
        Me.Btn_next3.Name = "Btn_next3"
        Me.Btn_next3.Size = New System.Drawing.Size(75, 23)
        Me.Btn_next3.TabIndex = 36
        Me.Btn_next3.Text = "Suivant >"
        Me.Btn_next3.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chk_liberal)
        Me.GroupBox9.Controls.Add(Me.txtbox_devise)
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.chk_pratiques)
        Me.GroupBox9.Controls.Add(Me.chk_dsm)
        Me.GroupBox9.Controls.Add(Me.chk_docpatient)
        Me.GroupBox9.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(12, 154)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(461, 137)
        Me.GroupBox9.TabIndex = 35
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Environnement de travail"
        '
        'chk_liberal
        '
        Me.chk_liberal.AutoSize = True
        Me.chk_liberal.Location = New System.Drawing.Point(13, 90)
        Me.chk_liberal.Name = "chk_liberal"
        Me.chk_liberal.Size = New System.Drawing.Size(374, 18)
        Me.chk_liberal.TabIndex = 14
        Me.chk_liberal.Text = "Je facture moi-même (activation de l'environnement comptable)"
        Me.chk_liberal.UseVisualStyleBackColor = True
        '
        'txtbox_devise
        '
        Me.txtbox_devise.Location = New System.Drawing.Point(137, 111)
        Me.txtbox_devise.MaxLength = 2
        Me.txtbox_devise.Name = "txtbox_devise"
        Me.txtbox_devise.Size = New System.Drawing.Size(32, 22)
        Me.txtbox_devise.TabIndex = 13
        Me.txtbox_devise.Text = "€"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(30, 114)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(101, 14)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "Symbole devise : "
        '
        'chk_pratiques
        '
        Me.chk_pratiques.AutoSize = True
        Me.chk_pratiques.Location = New System.Drawing.Point(13, 66)
        Me.chk_pratiques.Name = "chk_pratiques"
        Me.chk_pratiques.Size = New System.Drawing.Size(350, 18)
        Me.chk_pratiques.TabIndex = 10
        Me.chk_pratiques.Text = "Activer l'utilisation des échelles psychométriques en ligne*"
        Me.chk_pratiques.UseVisualStyleBackColor = True
        '
        'chk_dsm
        '
        Me.chk_dsm.AutoSize = True
        Me.chk_dsm.Location = New System.Drawing.Point(13, 43)
        Me.chk_dsm.Name = "chk_dsm"
        Me.chk_dsm.Size = New System.Drawing.Size(263, 18)
        Me.chk_dsm.TabIndex = 8
        Me.chk_dsm.Text = "Utilisation du référenciel diagnostic DSM IV"
        Me.chk_dsm.UseVisualStyleBackColor = True
        '
        'chk_docpatient
        '
        Me.chk_docpatient.AutoSize = True
        Me.chk_docpatient.Location = New System.Drawing.Point(13, 19)
        Me.chk_docpatient.Name = "chk_docpatient"
        Me.chk_docpatient.Size = New System.Drawing.Size(331, 18)
        Me.chk_docpatient.TabIndex = 7
        Me.chk_docpatient.Text = "Active l'utilisation des documents à donner aux patients"
        Me.chk_docpatient.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.chk_masktel)
        Me.GroupBox11.Controls.Add(Me.chk_last)
        Me.GroupBox11.Controls.Add(Me.chk_first)
        Me.GroupBox11.Controls.Add(Me.chk_approche)
        Me.GroupBox11.Controls.Add(Me.chk_diagnostic)
        Me.GroupBox11.Controls.Add(Me.chk_origine)
        Me.GroupBox11.Controls.Add(Me.chk_correspondant)
        Me.GroupBox11.Controls.Add(Me.chk_zip)
        Me.GroupBox11.Controls.Add(Me.chk_age)
        Me.GroupBox11.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(461, 140)
        Me.GroupBox11.TabIndex = 34
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Choix d'affichage"
        '
        'chk_masktel
        '
        Me.chk_masktel.AutoSize = True
        Me.chk_masktel.Location = New System.Drawing.Point(5, 116)
        Me.chk_masktel.Name = "chk_masktel"
        Me.chk_masktel.Size = New System.Drawing.Size(337, 18)
        Me.chk_masktel.TabIndex = 10
        Me.chk_masktel.Text = "Mettre les numéros de téléphone au format 0x 12 345 678"
        Me.chk_masktel.UseVisualStyleBackColor = True
        '
        'chk_last
        '
        Me.chk_last.AutoSize = True
        Me.chk_last.Location = New System.Drawing.Point(203, 84)
        Me.chk_last.Name = "chk_last"
        Me.chk_last.Size = New System.Drawing.Size(220, 18)
        Me.chk_last.TabIndex = 7
        Me.chk_last.Text = "Colonne date dernière consultation"
        Me.chk_last.UseVisualStyleBackColor = True
        '
        'chk_first
        '
        Me.chk_first.AutoSize = True
        Me.chk_first.Location = New System.Drawing.Point(6, 84)
        Me.chk_first.Name = "chk_first"
        Me.chk_first.Size = New System.Drawing.Size(198, 18)
        Me.chk_first.TabIndex = 6
        Me.chk_first.Text = "Colonne Date 1ere consultation"
        Me.chk_first.UseVisualStyleBackColor = True
        '
        'chk_approche
        '
        Me.chk_approche.AutoSize = True
        Me.chk_approche.Location = New System.Drawing.Point(203, 61)
        Me.chk_approche.Name = "chk_approche"
        Me.chk_approche.Size = New System.Drawing.Size(196, 18)
        Me.chk_approche.TabIndex = 5
        Me.chk_approche.Text = "Colonne type approche utilisée"
        Me.chk_approche.UseVisualStyleBackColor = True
        '
        'chk_diagnostic
        '
        Me.chk_diagnostic.AutoSize = True
        Me.chk_diagnostic.Location = New System.Drawing.Point(203, 40)
        Me.chk_diagnostic.Name = "chk_diagnostic"
        Me.chk_diagnostic.Size = New System.Drawing.Size(130, 18)
        Me.chk_diagnostic.TabIndex = 4
        Me.chk_diagnostic.Text = "Colonne diagnostic"
        Me.chk_diagnostic.UseVisualStyleBackColor = True
        '
        'chk_origine
        '
        Me.chk_origine.AutoSize = True
        Me.chk_origine.Location = New System.Drawing.Point(203, 17)
        Me.chk_origine.Name = "chk_origine"
        Me.chk_origine.Size = New System.Drawing.Size(215, 18)
        Me.chk_origine.TabIndex = 3
        Me.chk_origine.Text = "Colonne origine de la consultation"
        Me.chk_origine.UseVisualStyleBackColor = True
        '
        'chk_correspondant
        '
        Me.chk_correspondant.AutoSize = True
        Me.chk_correspondant.Location = New System.Drawing.Point(6, 60)
        Me.chk_correspondant.Name = "chk_correspondant"
        Me.chk_correspondant.Size = New System.Drawing.Size(153, 18)
        Me.chk_correspondant.TabIndex = 2
        Me.chk_correspondant.Text = "Colonne correspondant"
        Me.chk_correspondant.UseVisualStyleBackColor = True
        '
        'chk_zip
        '
        Me.chk_zip.AutoSize = True
        Me.chk_zip.Location = New System.Drawing.Point(6, 40)
        Me.chk_zip.Name = "chk_zip"
        Me.chk_zip.Size = New System.Drawing.Size(138, 18)
        Me.chk_zip.TabIndex = 1
        Me.chk_zip.Text = "Colonne code postal"
        Me.chk_zip.UseVisualStyleBackColor = True
        '
        'chk_age
        '
        Me.chk_age.AutoSize = True
        Me.chk_age.Location = New System.Drawing.Point(6, 20)
        Me.chk_age.Name = "chk_age"
        Me.chk_age.Size = New System.Drawing.Size(153, 18)
        Me.chk_age.TabIndex = 0
        Me.chk_age.Text = "Colonne age du patient"
        Me.chk_age.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Btn_next2)
        Me.Panel2.Controls.Add(Me.TextBox4)
        Me.Panel2.Controls.Add(Me.mdp2)
        Me.Panel2.Controls.Add(Me.mdp1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(202, 141)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(207, 153)
        Me.Panel2.TabIndex = 3
        '
        'Btn_next2
        '
        Me.Btn_next2.Location = New System.Drawing.Point(363, 287)
        Me.Btn_next2.Name = "Btn_next2"
        Me.Btn_next2.Size = New System.Drawing.Size(100, 23)
        Me.Btn_next2.TabIndex = 5
        Me.Btn_next2.Text = "Suivant >"
        Me.Btn_next2.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(21, 103)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(442, 167)
        Me.TextBox4.TabIndex = 4
        Me.TextBox4.Text = "Choisissez votre mot de passe avec "
        '
        'mdp2
        '
        Me.mdp2.Location = New System.Drawing.Point(202, 67)
        Me.mdp2.Name = "mdp2"
        Me.mdp2.Size = New System.Drawing.Size(238, 20)
        Me.mdp2.TabIndex = 3
        Me.mdp2.UseSystemPasswordChar = True
        '
        'mdp1
        '
        Me.mdp1.Location = New System.Drawing.Point(202, 34)
        Me.mdp1.Name = "mdp1"
        Me.mdp1.Size = New System.Drawing.Size(238, 20)
        Me.mdp1.TabIndex = 2
        Me.mdp1.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(34, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Re tapez votre mot de passe :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(34, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tapez votre mot de passe : "
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Btn_SaveFile)
        Me.Panel1.Location = New System.Drawing.Point(202, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(154, 110)
        Me.Panel1.TabIndex = 2
        '
        'Btn_SaveFile
        '
        Me.Btn_SaveFile.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_SaveFile.Location = New System.Drawing.Point(57, 107)
        Me.Btn_SaveFile.Name = "Btn_SaveFile"
        Me.Btn_SaveFile.Size = New System.Drawing.Size(383, 73)
        Me.Btn_SaveFile.TabIndex = 0
        Me.Btn_SaveFile.Text = "Cliquez ici pour créer votre fichier de données"
        Me.Btn_SaveFile.UseVisualStyleBackColor = True
        '
        'Label_panel
        '
        Me.Label_panel.AutoSize = True
        Me.Label_panel.Location = New System.Drawing.Point(18, 297)
        Me.Label_panel.Name = "Label_panel"
        Me.Label_panel.Size = New System.Drawing.Size(39, 13)
        Me.Label_panel.TabIndex = 1
        Me.Label_panel.Text = "Label1"
        '
        'Panel1_CGU
        '
        Me.Panel1_CGU.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1_CGU.Controls.Add(Me.TextBox2)
        Me.Panel1_CGU.Controls.Add(Me.Btn_refuse)
        Me.Panel1_CGU.Controls.Add(Me.Btn_Accepte)
        Me.Panel1_CGU.Controls.Add(Me.TextBox_licenceEULA)
        Me.Panel1_CGU.Location = New System.Drawing.Point(0, 3)
        Me.Panel1_CGU.Name = "Panel1_CGU"
        Me.Panel1_CGU.Size = New System.Drawing.Size(159, 94)
        Me.Panel1_CGU.TabIndex = 0
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Location = New System.Drawing.Point(16, 263)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(447, 26)
        Me.TextBox2.TabIndex = 3
        Me.TextBox2.Text = "En cliquant sur ""J'accepte"" vous reconnaissez avoir lu et accepté le contrat de li" & _
            "cence d'utilisateur final."
        '
        'Btn_refuse
        '
        Me.Btn_refuse.Location = New System.Drawing.Point(294, 295)
        Me.Btn_refuse.Name = "Btn_refuse"
        Me.Btn_refuse.Size = New System.Drawing.Size(75, 23)
        Me.Btn_refuse.TabIndex = 2
        Me.Btn_refuse.Text = "Je refuse"
        Me.Btn_refuse.UseVisualStyleBackColor = True
        '
        'Btn_Accepte
        '
        Me.Btn_Accepte.Location = New System.Drawing.Point(386, 295)
        Me.Btn_Accepte.Name = "Btn_Accepte"
        Me.Btn_Accepte.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Accepte.TabIndex = 1
        Me.Btn_Accepte.Text = "J'accepte"
        Me.Btn_Accepte.UseVisualStyleBackColor = True
        '
        'TextBox_licenceEULA
        '
        Me.TextBox_licenceEULA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_licenceEULA.Location = New System.Drawing.Point(16, 14)
        Me.TextBox_licenceEULA.Multiline = True
        Me.TextBox_licenceEULA.Name = "TextBox_licenceEULA"
        Me.TextBox_licenceEULA.ReadOnly = True
        Me.TextBox_licenceEULA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_licenceEULA.Size = New System.Drawing.Size(447, 242)
        Me.TextBox_licenceEULA.TabIndex = 0
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Started
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 404)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Started"
        Me.Text = "Assistant d'ouverture d'un nouveau fichier"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1_CGU.ResumeLayout(False)
        Me.Panel1_CGU.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1_CGU As System.Windows.Forms.Panel
    Friend WithEvents Btn_refuse As System.Windows.Forms.Button
    Friend WithEvents Btn_Accepte As System.Windows.Forms.Button
    Friend WithEvents TextBox_licenceEULA As System.Windows.Forms.TextBox
    Friend WithEvents Label_ligne2 As System.Windows.Forms.Label
    Friend WithEvents Label_ligne1_gras As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_panel As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Btn_SaveFile As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents mdp2 As System.Windows.Forms.TextBox
    Friend WithEvents mdp1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Btn_next2 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents txtbox_devise As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents chk_pratiques As System.Windows.Forms.CheckBox
    Friend WithEvents chk_dsm As System.Windows.Forms.CheckBox
    Friend WithEvents chk_docpatient As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_masktel As System.Windows.Forms.CheckBox
    Friend WithEvents chk_last As System.Windows.Forms.CheckBox
    Friend WithEvents chk_first As System.Windows.Forms.CheckBox
    Friend WithEvents chk_approche As System.Windows.Forms.CheckBox
    Friend WithEvents chk_diagnostic As System.Windows.Forms.CheckBox
    Friend WithEvents chk_origine As System.Windows.Forms.CheckBox
    Friend WithEvents chk_correspondant As System.Windows.Forms.CheckBox
    Friend WithEvents chk_zip As System.Windows.Forms.CheckBox
    Friend WithEvents chk_age As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_next3 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtcabinet_site As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtcabinet_email As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtcabinet_adeli As System.Windows.Forms.TextBox
    Friend WithEvents txtcabinet_siren As System.Windows.Forms.TextBox
    Friend WithEvents txtcabinet_tel As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtcabinet_adresse As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtcabinet_titre As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtcabinet_nom As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chk_liberal As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_next4 As System.Windows.Forms.Button
    Friend WithEvents Btn_precedent4 As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
