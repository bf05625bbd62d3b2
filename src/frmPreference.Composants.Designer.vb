Partial Class frmPreference
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblBddFile1 = New System.Windows.Forms.Label()
        Me.BtnBdd = New System.Windows.Forms.Button()
        Me.Btn_CheckBDD = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ProgressBar_BddVerif = New System.Windows.Forms.ProgressBar()
        Me.Label_BddVerif = New System.Windows.Forms.Label()
        Me.txtBoxLog = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBoxActualPass = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBoxNewMdP = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBoxNewMdP2 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.chk_age = New System.Windows.Forms.CheckBox()
        Me.chk_zip = New System.Windows.Forms.CheckBox()
        Me.chk_correspondant = New System.Windows.Forms.CheckBox()
        Me.chk_first = New System.Windows.Forms.CheckBox()
        Me.chk_origine = New System.Windows.Forms.CheckBox()
        Me.chk_diagnostic = New System.Windows.Forms.CheckBox()
        Me.chk_approche = New System.Windows.Forms.CheckBox()
        Me.chk_last = New System.Windows.Forms.CheckBox()
        Me.chk_masktel = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.chk_docpatient = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.chk_dsm = New System.Windows.Forms.CheckBox()
        Me.BtnUT_DSM5 = New System.Windows.Forms.Button()
        Me.chk_pratiques = New System.Windows.Forms.CheckBox()
        Me.chk_liberal = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtbox_devise = New System.Windows.Forms.TextBox()
        Me.chk_readLastRemise = New System.Windows.Forms.CheckBox()
        Me.CheckBox_alertFA = New System.Windows.Forms.CheckBox()
        Me.Label37_FA = New System.Windows.Forms.Label()
        Me.TextBox_MaxFA = New System.Windows.Forms.TextBox()
        Me.lblPref1 = New System.Windows.Forms.Label()
        Me.txtBoxPref1 = New System.Windows.Forms.TextBox()
        Me.Btn_savesettingsGlobaux = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtbakcuppath = New System.Windows.Forms.TextBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkLogin = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkBoxOutlook = New System.Windows.Forms.CheckBox()
        Me.ChkBoxGCal = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_gaccount = New System.Windows.Forms.TextBox()
        Me.Btn_selectgCal = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboBoxGooglelistCal = New System.Windows.Forms.ComboBox()
        Me.BtnSaveGoogleAcount = New System.Windows.Forms.Button()
        Me.chkBoxDokilico = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBoxDoctorID = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBoxPracticeID = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxLogin = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBoxPassword = New System.Windows.Forms.TextBox()
        Me.ButtonSaveDokiliko = New System.Windows.Forms.Button()
        Me.chkBoxMatch = New System.Windows.Forms.CheckBox()
        Me.lblTitreSynchro = New System.Windows.Forms.Label()
        Me.chkSynchro = New System.Windows.Forms.CheckBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Questionnaire = New System.Windows.Forms.TabPage()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.BtnGetUser = New System.Windows.Forms.Button()
        Me.BtnUT_echelle = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chk_qif = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCat = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSousCat = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_compteBQE = New System.Windows.Forms.TextBox()
        Me.BtnSaveqif = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chk_remise = New System.Windows.Forms.CheckBox()
        Me.Btn_remise = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txt_ref_prefixe = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txt_ref_num = New System.Windows.Forms.MaskedTextBox()
        Me.Btn_ref_modify = New System.Windows.Forms.Button()
        Me.Btn_ref_save = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtcabinet_nom = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtcabinet_titre = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtcabinet_adresse = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtcabinet_tel = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtcabinet_siren = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtcabinet_adeli = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtcabinet_email = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtcabinet_site = New System.Windows.Forms.TextBox()
        Me.btn_saveinformations = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtPref1 = New System.Windows.Forms.TextBox()
        Me.BtnFacturation = New System.Windows.Forms.Button()
        Me.BtnDossier = New System.Windows.Forms.Button()
        Me.BtnUT_documents = New System.Windows.Forms.Button()
        Me.TabPagefont = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.policeLabel = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabPage_KeyWords = New System.Windows.Forms.TabPage()
        Me.SplitContainer_KeyWordsTab = New System.Windows.Forms.SplitContainer()
        Me.DataGridViewStat = New System.Windows.Forms.DataGridView()
        Me.GroupBox_KeyWords = New System.Windows.Forms.GroupBox()
        Me.Button_Fill_DGV = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Text_expression = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Text_replace = New System.Windows.Forms.TextBox()
        Me.Button_Update_Keywords = New System.Windows.Forms.Button()
        Me.ProgressBar_keywords = New System.Windows.Forms.ProgressBar()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Button_actualiseAutoCompleteKW = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_keywords = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OuvrirLeDossierDeSauvegardeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RéinitialiserLaDateDeLaDernièreSauvegardeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.OpenFileAccess = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Questionnaire.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPagefont.SuspendLayout()
        Me.TabPage_KeyWords.SuspendLayout()
        CType(Me.SplitContainer_KeyWordsTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_KeyWordsTab.Panel1.SuspendLayout()
        Me.SplitContainer_KeyWordsTab.Panel2.SuspendLayout()
        Me.SplitContainer_KeyWordsTab.SuspendLayout()
        Me.GroupBox_KeyWords.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewStat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.Questionnaire)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPagefont)
        Me.TabControl1.Controls.Add(Me.TabPage_KeyWords)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(720, 560)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(712, 534)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Ma base de données"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblBddFile1)
        Me.GroupBox1.Controls.Add(Me.BtnBdd)
        Me.GroupBox1.Controls.Add(Me.Btn_CheckBDD)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.ProgressBar_BddVerif)
        Me.GroupBox1.Controls.Add(Me.Label_BddVerif)
        Me.GroupBox1.Controls.Add(Me.txtBoxLog)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(700, 227)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Diagnostic de la base de données"
        '
        'LblBddFile1
        '
        Me.LblBddFile1.AutoSize = True
        Me.LblBddFile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBddFile1.Location = New System.Drawing.Point(15, 22)
        Me.LblBddFile1.Name = "LblBddFile1"
        Me.LblBddFile1.Size = New System.Drawing.Size(68, 13)
        Me.LblBddFile1.TabIndex = 0
        Me.LblBddFile1.Text = "Database : "
        '
        'BtnBdd
        '
        Me.BtnBdd.Location = New System.Drawing.Point(15, 45)
        Me.BtnBdd.Name = "BtnBdd"
        Me.BtnBdd.Size = New System.Drawing.Size(210, 25)
        Me.BtnBdd.TabIndex = 1
        Me.BtnBdd.Text = "Ouvrir le dossier de la base"
        Me.BtnBdd.UseVisualStyleBackColor = True
        '
        'Btn_CheckBDD
        '
        Me.Btn_CheckBDD.Location = New System.Drawing.Point(235, 45)
        Me.Btn_CheckBDD.Name = "Btn_CheckBDD"
        Me.Btn_CheckBDD.Size = New System.Drawing.Size(210, 25)
        Me.Btn_CheckBDD.TabIndex = 2
        Me.Btn_CheckBDD.Text = "Vérifier la base de données"
        Me.Btn_CheckBDD.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(455, 45)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(230, 25)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Maintenance"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(403, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "La maintenance vérifie, répare et compacte votre base de données."
        '
        'ProgressBar_BddVerif
        '
        Me.ProgressBar_BddVerif.Location = New System.Drawing.Point(15, 98)
        Me.ProgressBar_BddVerif.Name = "ProgressBar_BddVerif"
        Me.ProgressBar_BddVerif.Size = New System.Drawing.Size(300, 15)
        Me.ProgressBar_BddVerif.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar_BddVerif.TabIndex = 5
        '
        'Label_BddVerif
        '
        Me.Label_BddVerif.AutoSize = True
        Me.Label_BddVerif.Location = New System.Drawing.Point(325, 99)
        Me.Label_BddVerif.Name = "Label_BddVerif"
        Me.Label_BddVerif.Size = New System.Drawing.Size(86, 13)
        Me.Label_BddVerif.TabIndex = 6
        Me.Label_BddVerif.Text = "Label_BddVerif"
        '
        'txtBoxLog
        '
        Me.txtBoxLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBoxLog.Location = New System.Drawing.Point(15, 120)
        Me.txtBoxLog.Multiline = True
        Me.txtBoxLog.Name = "txtBoxLog"
        Me.txtBoxLog.ReadOnly = True
        Me.txtBoxLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBoxLog.Size = New System.Drawing.Size(670, 95)
        Me.txtBoxLog.TabIndex = 7
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtBoxActualPass)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtBoxNewMdP)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtBoxNewMdP2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 240)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(700, 180)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Changement du mot de passe de votre base de données "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Ancien mot de passe :"
        '
        'txtBoxActualPass
        '
        Me.txtBoxActualPass.Location = New System.Drawing.Point(260, 27)
        Me.txtBoxActualPass.Name = "txtBoxActualPass"
        Me.txtBoxActualPass.Size = New System.Drawing.Size(220, 20)
        Me.txtBoxActualPass.TabIndex = 1
        Me.txtBoxActualPass.UseSystemPasswordChar = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Nouveau mot de passe :"
        '
        'txtBoxNewMdP
        '
        Me.txtBoxNewMdP.Location = New System.Drawing.Point(260, 55)
        Me.txtBoxNewMdP.Name = "txtBoxNewMdP"
        Me.txtBoxNewMdP.Size = New System.Drawing.Size(220, 20)
        Me.txtBoxNewMdP.TabIndex = 3
        Me.txtBoxNewMdP.UseSystemPasswordChar = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(223, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Retapez votre nouveau mot de passe :"
        '
        'txtBoxNewMdP2
        '
        Me.txtBoxNewMdP2.Location = New System.Drawing.Point(260, 83)
        Me.txtBoxNewMdP2.Name = "txtBoxNewMdP2"
        Me.txtBoxNewMdP2.Size = New System.Drawing.Size(220, 20)
        Me.txtBoxNewMdP2.TabIndex = 5
        Me.txtBoxNewMdP2.UseSystemPasswordChar = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(260, 112)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(220, 25)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Changer le mot de passe"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 150)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(167, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = " Mot de Passe par défaut : "
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox11)
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.lblPref1)
        Me.TabPage2.Controls.Add(Me.txtBoxPref1)
        Me.TabPage2.Controls.Add(Me.Btn_savesettingsGlobaux)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(712, 534)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Général"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.chk_age)
        Me.GroupBox11.Controls.Add(Me.chk_zip)
        Me.GroupBox11.Controls.Add(Me.chk_correspondant)
        Me.GroupBox11.Controls.Add(Me.chk_first)
        Me.GroupBox11.Controls.Add(Me.chk_origine)
        Me.GroupBox11.Controls.Add(Me.chk_diagnostic)
        Me.GroupBox11.Controls.Add(Me.chk_approche)
        Me.GroupBox11.Controls.Add(Me.chk_last)
        Me.GroupBox11.Controls.Add(Me.chk_masktel)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(700, 140)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Choix d'affichage"
        '
        'chk_age
        '
        Me.chk_age.AutoSize = True
        Me.chk_age.Location = New System.Drawing.Point(10, 20)
        Me.chk_age.Name = "chk_age"
        Me.chk_age.Size = New System.Drawing.Size(156, 17)
        Me.chk_age.TabIndex = 0
        Me.chk_age.Text = "Colonne age du patient"
        Me.chk_age.UseVisualStyleBackColor = True
        '
        'chk_zip
        '
        Me.chk_zip.AutoSize = True
        Me.chk_zip.Location = New System.Drawing.Point(10, 43)
        Me.chk_zip.Name = "chk_zip"
        Me.chk_zip.Size = New System.Drawing.Size(137, 17)
        Me.chk_zip.TabIndex = 1
        Me.chk_zip.Text = "Colonne code postal"
        Me.chk_zip.UseVisualStyleBackColor = True
        '
        'chk_correspondant
        '
        Me.chk_correspondant.AutoSize = True
        Me.chk_correspondant.Location = New System.Drawing.Point(10, 66)
        Me.chk_correspondant.Name = "chk_correspondant"
        Me.chk_correspondant.Size = New System.Drawing.Size(150, 17)
        Me.chk_correspondant.TabIndex = 2
        Me.chk_correspondant.Text = "Colonne correspondant"
        Me.chk_correspondant.UseVisualStyleBackColor = True
        '
        'chk_first
        '
        Me.chk_first.AutoSize = True
        Me.chk_first.Location = New System.Drawing.Point(10, 89)
        Me.chk_first.Name = "chk_first"
        Me.chk_first.Size = New System.Drawing.Size(206, 17)
        Me.chk_first.TabIndex = 3
        Me.chk_first.Text = "Colonne Date 1ere consultation"
        Me.chk_first.UseVisualStyleBackColor = True
        '
        'chk_origine
        '
        Me.chk_origine.AutoSize = True
        Me.chk_origine.Location = New System.Drawing.Point(320, 20)
        Me.chk_origine.Name = "chk_origine"
        Me.chk_origine.Size = New System.Drawing.Size(230, 17)
        Me.chk_origine.TabIndex = 4
        Me.chk_origine.Text = "Colonne origine de la consultation"
        Me.chk_origine.UseVisualStyleBackColor = True
        '
        'chk_diagnostic
        '
        Me.chk_diagnostic.AutoSize = True
        Me.chk_diagnostic.Location = New System.Drawing.Point(320, 43)
        Me.chk_diagnostic.Name = "chk_diagnostic"
        Me.chk_diagnostic.Size = New System.Drawing.Size(131, 17)
        Me.chk_diagnostic.TabIndex = 5
        Me.chk_diagnostic.Text = "Colonne diagnostic"
        Me.chk_diagnostic.UseVisualStyleBackColor = True
        '
        'chk_approche
        '
        Me.chk_approche.AutoSize = True
        Me.chk_approche.Location = New System.Drawing.Point(320, 66)
        Me.chk_approche.Name = "chk_approche"
        Me.chk_approche.Size = New System.Drawing.Size(206, 17)
        Me.chk_approche.TabIndex = 6
        Me.chk_approche.Text = "Colonne type approche utilisée"
        Me.chk_approche.UseVisualStyleBackColor = True
        '
        'chk_last
        '
        Me.chk_last.AutoSize = True
        Me.chk_last.Location = New System.Drawing.Point(320, 89)
        Me.chk_last.Name = "chk_last"
        Me.chk_last.Size = New System.Drawing.Size(230, 17)
        Me.chk_last.TabIndex = 7
        Me.chk_last.Text = "Colonne date dernière consultation"
        Me.chk_last.UseVisualStyleBackColor = True
        '
        'chk_masktel
        '
        Me.chk_masktel.AutoSize = True
        Me.chk_masktel.Location = New System.Drawing.Point(10, 114)
        Me.chk_masktel.Name = "chk_masktel"
        Me.chk_masktel.Size = New System.Drawing.Size(361, 17)
        Me.chk_masktel.TabIndex = 8
        Me.chk_masktel.Text = "Mettre les numéros de téléphone au format 0x 12 345 678"
        Me.chk_masktel.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chk_docpatient)
        Me.GroupBox9.Controls.Add(Me.Label25)
        Me.GroupBox9.Controls.Add(Me.chk_dsm)
        Me.GroupBox9.Controls.Add(Me.BtnUT_DSM5)
        Me.GroupBox9.Controls.Add(Me.chk_pratiques)
        Me.GroupBox9.Controls.Add(Me.chk_liberal)
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.txtbox_devise)
        Me.GroupBox9.Controls.Add(Me.chk_readLastRemise)
        Me.GroupBox9.Controls.Add(Me.CheckBox_alertFA)
        Me.GroupBox9.Controls.Add(Me.Label37_FA)
        Me.GroupBox9.Controls.Add(Me.TextBox_MaxFA)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 152)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(700, 240)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Environnement de travail"
        '
        'chk_docpatient
        '
        Me.chk_docpatient.AutoSize = True
        Me.chk_docpatient.Location = New System.Drawing.Point(13, 20)
        Me.chk_docpatient.Name = "chk_docpatient"
        Me.chk_docpatient.Size = New System.Drawing.Size(367, 17)
        Me.chk_docpatient.TabIndex = 0
        Me.chk_docpatient.Text = "Active l'utilisation des documents à donner aux patients"
        Me.chk_docpatient.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(430, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(192, 13)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "Ouvrir le dossier des documents"
        '
        'chk_dsm
        '
        Me.chk_dsm.AutoSize = True
        Me.chk_dsm.Location = New System.Drawing.Point(13, 44)
        Me.chk_dsm.Name = "chk_dsm"
        Me.chk_dsm.Size = New System.Drawing.Size(292, 17)
        Me.chk_dsm.TabIndex = 2
        Me.chk_dsm.Text = "Utilisation du référenciel diagnostic DSM IV"
        Me.chk_dsm.UseVisualStyleBackColor = True
        '
        'BtnUT_DSM5
        '
        Me.BtnUT_DSM5.Location = New System.Drawing.Point(430, 40)
        Me.BtnUT_DSM5.Name = "BtnUT_DSM5"
        Me.BtnUT_DSM5.Size = New System.Drawing.Size(200, 23)
        Me.BtnUT_DSM5.TabIndex = 3
        Me.BtnUT_DSM5.Text = "Voir le tutoriel vidéo"
        Me.BtnUT_DSM5.UseVisualStyleBackColor = True
        '
        'chk_pratiques
        '
        Me.chk_pratiques.AutoSize = True
        Me.chk_pratiques.Location = New System.Drawing.Point(13, 68)
        Me.chk_pratiques.Name = "chk_pratiques"
        Me.chk_pratiques.Size = New System.Drawing.Size(392, 17)
        Me.chk_pratiques.TabIndex = 4
        Me.chk_pratiques.Text = "Activer l'utilisation des échelles psychométriques en ligne*"
        Me.chk_pratiques.UseVisualStyleBackColor = True
        '
        'chk_liberal
        '
        Me.chk_liberal.AutoSize = True
        Me.chk_liberal.Location = New System.Drawing.Point(13, 92)
        Me.chk_liberal.Name = "chk_liberal"
        Me.chk_liberal.Size = New System.Drawing.Size(398, 17)
        Me.chk_liberal.TabIndex = 5
        Me.chk_liberal.Text = "Je facture moi-même (activation de l'environnement comptable)"
        Me.chk_liberal.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(30, 118)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(105, 13)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "Symbole devise : "
        '
        'txtbox_devise
        '
        Me.txtbox_devise.Location = New System.Drawing.Point(140, 115)
        Me.txtbox_devise.MaxLength = 2
        Me.txtbox_devise.Name = "txtbox_devise"
        Me.txtbox_devise.Size = New System.Drawing.Size(32, 20)
        Me.txtbox_devise.TabIndex = 7
        '
        'chk_readLastRemise
        '
        Me.chk_readLastRemise.AutoSize = True
        Me.chk_readLastRemise.Location = New System.Drawing.Point(13, 144)
        Me.chk_readLastRemise.Name = "chk_readLastRemise"
        Me.chk_readLastRemise.Size = New System.Drawing.Size(261, 17)
        Me.chk_readLastRemise.TabIndex = 8
        Me.chk_readLastRemise.Text = "Reprendre la dernière remise de chèques"
        Me.chk_readLastRemise.UseVisualStyleBackColor = True
        '
        'CheckBox_alertFA
        '
        Me.CheckBox_alertFA.AutoSize = True
        Me.CheckBox_alertFA.Location = New System.Drawing.Point(13, 168)
        Me.CheckBox_alertFA.Name = "CheckBox_alertFA"
        Me.CheckBox_alertFA.Size = New System.Drawing.Size(354, 17)
        Me.CheckBox_alertFA.TabIndex = 9
        Me.CheckBox_alertFA.Text = "Afficher les fenêtres d'aide concernant la file active"
        Me.CheckBox_alertFA.UseVisualStyleBackColor = True
        '
        'Label37_FA
        '
        Me.Label37_FA.AutoSize = True
        Me.Label37_FA.Location = New System.Drawing.Point(30, 196)
        Me.Label37_FA.Name = "Label37_FA"
        Me.Label37_FA.Size = New System.Drawing.Size(297, 13)
        Me.Label37_FA.TabIndex = 10
        Me.Label37_FA.Text = "Nombre maximum de patients dans la file active :"
        '
        'TextBox_MaxFA
        '
        Me.TextBox_MaxFA.Location = New System.Drawing.Point(330, 193)
        Me.TextBox_MaxFA.Name = "TextBox_MaxFA"
        Me.TextBox_MaxFA.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_MaxFA.TabIndex = 11
        '
        'lblPref1
        '
        Me.lblPref1.AutoSize = True
        Me.lblPref1.Location = New System.Drawing.Point(10, 405)
        Me.lblPref1.Name = "lblPref1"
        Me.lblPref1.Size = New System.Drawing.Size(353, 13)
        Me.lblPref1.TabIndex = 2
        Me.lblPref1.Text = "Indiquez le préfixe à rejouter aux numéros de téléphone :"
        '
        'txtBoxPref1
        '
        Me.txtBoxPref1.Location = New System.Drawing.Point(380, 402)
        Me.txtBoxPref1.Name = "txtBoxPref1"
        Me.txtBoxPref1.Size = New System.Drawing.Size(80, 20)
        Me.txtBoxPref1.TabIndex = 3
        '
        'Btn_savesettingsGlobaux
        '
        Me.Btn_savesettingsGlobaux.Location = New System.Drawing.Point(466, 440)
        Me.Btn_savesettingsGlobaux.Name = "Btn_savesettingsGlobaux"
        Me.Btn_savesettingsGlobaux.Size = New System.Drawing.Size(240, 28)
        Me.Btn_savesettingsGlobaux.TabIndex = 4
        Me.Btn_savesettingsGlobaux.Text = "Enregistrer les préférences"
        Me.Btn_savesettingsGlobaux.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Controls.Add(Me.chkLogin)
        Me.TabPage4.Controls.Add(Me.CheckBox1)
        Me.TabPage4.Controls.Add(Me.PictureBox2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(712, 534)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "Sécurité"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.txtbakcuppath)
        Me.GroupBox8.Controls.Add(Me.CheckBox3)
        Me.GroupBox8.Controls.Add(Me.MaskedTextBox1)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.ContextMenuStrip = Me.ContextMenuStrip1
        Me.GroupBox8.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(700, 150)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Sauvegarde manuelle (fréquence variable)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Label15.Location = New System.Drawing.Point(15, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(260, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "La dernière sauvegarde a été effectuée le "
        '
        'txtbakcuppath
        '
        Me.txtbakcuppath.Location = New System.Drawing.Point(15, 48)
        Me.txtbakcuppath.Name = "txtbakcuppath"
        Me.txtbakcuppath.ReadOnly = True
        Me.txtbakcuppath.Size = New System.Drawing.Size(670, 20)
        Me.txtbakcuppath.TabIndex = 1
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(15, 82)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(299, 17)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "Me rappeler de faire une sauvegarde tous les "
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(300, 80)
        Me.MaskedTextBox1.Mask = "999"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(35, 20)
        Me.MaskedTextBox1.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(340, 84)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(37, 13)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "jours."
        '
        'chkLogin
        '
        Me.chkLogin.AutoSize = True
        Me.chkLogin.Location = New System.Drawing.Point(15, 170)
        Me.chkLogin.Name = "chkLogin"
        Me.chkLogin.Size = New System.Drawing.Size(212, 17)
        Me.chkLogin.TabIndex = 1
        Me.chkLogin.Text = "Se souvenir de mon mot de passe"
        Me.chkLogin.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(15, 195)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(299, 17)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "Afficher les alertes de sécurité (recommandé)"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(650, 170)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.Controls.Add(Me.lblTitreSynchro)
        Me.TabPage5.Controls.Add(Me.chkSynchro)
        Me.TabPage5.Controls.Add(Me.PictureBox3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(712, 534)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "Agenda"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkBoxOutlook)
        Me.GroupBox4.Controls.Add(Me.ChkBoxGCal)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.TextBox_gaccount)
        Me.GroupBox4.Controls.Add(Me.Btn_selectgCal)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.ComboBoxGooglelistCal)
        Me.GroupBox4.Controls.Add(Me.BtnSaveGoogleAcount)
        Me.GroupBox4.Controls.Add(Me.chkBoxDokilico)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.TextBoxDoctorID)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.TextBoxPracticeID)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.TextBoxLogin)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.TextBoxPassword)
        Me.GroupBox4.Controls.Add(Me.ButtonSaveDokiliko)
        Me.GroupBox4.Controls.Add(Me.chkBoxMatch)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(700, 300)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Options de connexion à votre agenda en ligne"
        '
        'chkBoxOutlook
        '
        Me.chkBoxOutlook.AutoSize = True
        Me.chkBoxOutlook.Location = New System.Drawing.Point(15, 22)
        Me.chkBoxOutlook.Name = "chkBoxOutlook"
        Me.chkBoxOutlook.Size = New System.Drawing.Size(230, 17)
        Me.chkBoxOutlook.TabIndex = 0
        Me.chkBoxOutlook.Text = "Synchroniser avec l'agenda Outlook"
        Me.chkBoxOutlook.UseVisualStyleBackColor = True
        '
        'ChkBoxGCal
        '
        Me.ChkBoxGCal.AutoSize = True
        Me.ChkBoxGCal.Location = New System.Drawing.Point(15, 50)
        Me.ChkBoxGCal.Name = "ChkBoxGCal"
        Me.ChkBoxGCal.Size = New System.Drawing.Size(212, 17)
        Me.ChkBoxGCal.TabIndex = 1
        Me.ChkBoxGCal.Text = "Synchroniser avec Google Agenda"
        Me.ChkBoxGCal.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Compte Google :"
        '
        'TextBox_gaccount
        '
        Me.TextBox_gaccount.Location = New System.Drawing.Point(250, 74)
        Me.TextBox_gaccount.Name = "TextBox_gaccount"
        Me.TextBox_gaccount.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_gaccount.TabIndex = 3
        '
        'Btn_selectgCal
        '
        Me.Btn_selectgCal.Location = New System.Drawing.Point(460, 72)
        Me.Btn_selectgCal.Name = "Btn_selectgCal"
        Me.Btn_selectgCal.Size = New System.Drawing.Size(225, 24)
        Me.Btn_selectgCal.TabIndex = 4
        Me.Btn_selectgCal.Text = "Lister mes calendriers"
        Me.Btn_selectgCal.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(35, 105)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(74, 13)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "Calendrier :"
        '
        'ComboBoxGooglelistCal
        '
        Me.ComboBoxGooglelistCal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGooglelistCal.FormattingEnabled = True
        Me.ComboBoxGooglelistCal.Location = New System.Drawing.Point(250, 102)
        Me.ComboBoxGooglelistCal.Name = "ComboBoxGooglelistCal"
        Me.ComboBoxGooglelistCal.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxGooglelistCal.TabIndex = 6
        '
        'BtnSaveGoogleAcount
        '
        Me.BtnSaveGoogleAcount.Location = New System.Drawing.Point(460, 100)
        Me.BtnSaveGoogleAcount.Name = "BtnSaveGoogleAcount"
        Me.BtnSaveGoogleAcount.Size = New System.Drawing.Size(225, 24)
        Me.BtnSaveGoogleAcount.TabIndex = 7
        Me.BtnSaveGoogleAcount.Text = "Enregistrer et tester"
        Me.BtnSaveGoogleAcount.UseVisualStyleBackColor = True
        '
        'chkBoxDokilico
        '
        Me.chkBoxDokilico.AutoSize = True
        Me.chkBoxDokilico.Location = New System.Drawing.Point(15, 138)
        Me.chkBoxDokilico.Name = "chkBoxDokilico"
        Me.chkBoxDokilico.Size = New System.Drawing.Size(237, 17)
        Me.chkBoxDokilico.TabIndex = 8
        Me.chkBoxDokilico.Text = "Synchroniser avec l'agenda Dokiliko"
        Me.chkBoxDokilico.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(35, 165)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(210, 13)
        Me.Label33.TabIndex = 9
        Me.Label33.Text = "Identifiant praticien (doctorID) :"
        '
        'TextBoxDoctorID
        '
        Me.TextBoxDoctorID.Location = New System.Drawing.Point(250, 162)
        Me.TextBoxDoctorID.Name = "TextBoxDoctorID"
        Me.TextBoxDoctorID.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxDoctorID.TabIndex = 10
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(35, 191)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(229, 13)
        Me.Label27.TabIndex = 11
        Me.Label27.Text = "Identifiant du cabinet (practiceID) :"
        '
        'TextBoxPracticeID
        '
        Me.TextBoxPracticeID.Location = New System.Drawing.Point(250, 188)
        Me.TextBoxPracticeID.Name = "TextBoxPracticeID"
        Me.TextBoxPracticeID.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxPracticeID.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(35, 217)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(161, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Identifiant de connexion :"
        '
        'TextBoxLogin
        '
        Me.TextBoxLogin.Location = New System.Drawing.Point(250, 214)
        Me.TextBoxLogin.Name = "TextBoxLogin"
        Me.TextBoxLogin.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxLogin.TabIndex = 14
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(35, 243)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(86, 13)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "Mot de passe :"
        '
        'TextBoxPassword
        '
        Me.TextBoxPassword.Location = New System.Drawing.Point(250, 240)
        Me.TextBoxPassword.Name = "TextBoxPassword"
        Me.TextBoxPassword.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxPassword.TabIndex = 16
        Me.TextBoxPassword.UseSystemPasswordChar = True
        '
        'ButtonSaveDokiliko
        '
        Me.ButtonSaveDokiliko.Location = New System.Drawing.Point(460, 238)
        Me.ButtonSaveDokiliko.Name = "ButtonSaveDokiliko"
        Me.ButtonSaveDokiliko.Size = New System.Drawing.Size(225, 24)
        Me.ButtonSaveDokiliko.TabIndex = 17
        Me.ButtonSaveDokiliko.Text = "Enregistrer et tester"
        Me.ButtonSaveDokiliko.UseVisualStyleBackColor = True
        '
        'chkBoxMatch
        '
        Me.chkBoxMatch.AutoSize = True
        Me.chkBoxMatch.Location = New System.Drawing.Point(15, 272)
        Me.chkBoxMatch.Name = "chkBoxMatch"
        Me.chkBoxMatch.Size = New System.Drawing.Size(385, 17)
        Me.chkBoxMatch.TabIndex = 18
        Me.chkBoxMatch.Text = "Recherche stricte des patients (nom + prénom) dans l'agenda"
        Me.chkBoxMatch.UseVisualStyleBackColor = True
        '
        'lblTitreSynchro
        '
        Me.lblTitreSynchro.AutoSize = True
        Me.lblTitreSynchro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitreSynchro.Location = New System.Drawing.Point(10, 320)
        Me.lblTitreSynchro.Name = "lblTitreSynchro"
        Me.lblTitreSynchro.Size = New System.Drawing.Size(223, 13)
        Me.lblTitreSynchro.TabIndex = 1
        Me.lblTitreSynchro.Text = "Synchronisation des contacts Outlook"
        '
        'chkSynchro
        '
        Me.chkSynchro.AutoSize = True
        Me.chkSynchro.Location = New System.Drawing.Point(15, 343)
        Me.chkSynchro.Name = "chkSynchro"
        Me.chkSynchro.Size = New System.Drawing.Size(299, 17)
        Me.chkSynchro.TabIndex = 2
        Me.chkSynchro.Text = "Synchronisation automatique à chaque création"
        Me.chkSynchro.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(650, 320)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 3
        Me.PictureBox3.TabStop = False
        '
        'Questionnaire
        '
        Me.Questionnaire.Controls.Add(Me.CheckBox2)
        Me.Questionnaire.Controls.Add(Me.BtnGetUser)
        Me.Questionnaire.Controls.Add(Me.BtnUT_echelle)
        Me.Questionnaire.Controls.Add(Me.Label12)
        Me.Questionnaire.Controls.Add(Me.ListBox1)
        Me.Questionnaire.Controls.Add(Me.Label13)
        Me.Questionnaire.Controls.Add(Me.ListBox2)
        Me.Questionnaire.Location = New System.Drawing.Point(4, 22)
        Me.Questionnaire.Name = "Questionnaire"
        Me.Questionnaire.Padding = New System.Windows.Forms.Padding(3)
        Me.Questionnaire.Size = New System.Drawing.Size(712, 534)
        Me.Questionnaire.TabIndex = 4
        Me.Questionnaire.Text = "Questionnaire"
        Me.Questionnaire.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(15, 15)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(268, 17)
        Me.CheckBox2.TabIndex = 0
        Me.CheckBox2.Text = "Utiliser la fonctionnalité questionnaire"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'BtnGetUser
        '
        Me.BtnGetUser.Location = New System.Drawing.Point(15, 42)
        Me.BtnGetUser.Name = "BtnGetUser"
        Me.BtnGetUser.Size = New System.Drawing.Size(300, 26)
        Me.BtnGetUser.TabIndex = 1
        Me.BtnGetUser.Text = "Vérifier les questionnaires administrés"
        Me.BtnGetUser.UseVisualStyleBackColor = True
        '
        'BtnUT_echelle
        '
        Me.BtnUT_echelle.Location = New System.Drawing.Point(330, 42)
        Me.BtnUT_echelle.Name = "BtnUT_echelle"
        Me.BtnUT_echelle.Size = New System.Drawing.Size(200, 26)
        Me.BtnUT_echelle.TabIndex = 2
        Me.BtnUT_echelle.Text = "Voir le tutoriel vidéo"
        Me.BtnUT_echelle.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(155, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Questionnaire(s) en cours"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(15, 100)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(335, 290)
        Me.ListBox1.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(362, 82)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(167, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Questionnaire(s) terminé(s)"
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(362, 100)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(335, 290)
        Me.ListBox2.TabIndex = 6
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox3)
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(712, 534)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Exportations"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chk_qif)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtCat)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtSousCat)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txt_compteBQE)
        Me.GroupBox3.Controls.Add(Me.BtnSaveqif)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(700, 170)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Exportation vers MS Money (.QIF)"
        '
        'chk_qif
        '
        Me.chk_qif.AutoSize = True
        Me.chk_qif.Location = New System.Drawing.Point(15, 20)
        Me.chk_qif.Name = "chk_qif"
        Me.chk_qif.Size = New System.Drawing.Size(249, 17)
        Me.chk_qif.TabIndex = 0
        Me.chk_qif.Text = "Exporter les écritures au format .QIF"
        Me.chk_qif.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(155, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Notes pour l'évènement : "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 74)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(167, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Catégorie  (exemple Emploi)"
        '
        'txtCat
        '
        Me.txtCat.Location = New System.Drawing.Point(250, 71)
        Me.txtCat.Name = "txtCat"
        Me.txtCat.Size = New System.Drawing.Size(200, 20)
        Me.txtCat.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(186, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Sous-catégorie (ex. Cabinet) :"
        '
        'txtSousCat
        '
        Me.txtSousCat.Location = New System.Drawing.Point(250, 97)
        Me.txtSousCat.Name = "txtSousCat"
        Me.txtSousCat.Size = New System.Drawing.Size(200, 20)
        Me.txtSousCat.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(15, 126)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(105, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Compte bancaire :"
        '
        'txt_compteBQE
        '
        Me.txt_compteBQE.Location = New System.Drawing.Point(250, 123)
        Me.txt_compteBQE.Name = "txt_compteBQE"
        Me.txt_compteBQE.Size = New System.Drawing.Size(200, 20)
        Me.txt_compteBQE.TabIndex = 7
        '
        'BtnSaveqif
        '
        Me.BtnSaveqif.Location = New System.Drawing.Point(465, 121)
        Me.BtnSaveqif.Name = "BtnSaveqif"
        Me.BtnSaveqif.Size = New System.Drawing.Size(220, 25)
        Me.BtnSaveqif.TabIndex = 8
        Me.BtnSaveqif.Text = "Sauvegarder vos paramètres"
        Me.BtnSaveqif.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chk_remise)
        Me.GroupBox6.Controls.Add(Me.Btn_remise)
        Me.GroupBox6.Controls.Add(Me.Label30)
        Me.GroupBox6.Controls.Add(Me.txt_ref_prefixe)
        Me.GroupBox6.Controls.Add(Me.Label31)
        Me.GroupBox6.Controls.Add(Me.txt_ref_num)
        Me.GroupBox6.Controls.Add(Me.Btn_ref_modify)
        Me.GroupBox6.Controls.Add(Me.Btn_ref_save)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.PictureBox1)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 185)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(700, 165)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Remises de chèques"
        '
        'chk_remise
        '
        Me.chk_remise.AutoSize = True
        Me.chk_remise.Location = New System.Drawing.Point(15, 22)
        Me.chk_remise.Name = "chk_remise"
        Me.chk_remise.Size = New System.Drawing.Size(268, 17)
        Me.chk_remise.TabIndex = 0
        Me.chk_remise.Text = "Editer un bordereau de remise de chèques"
        Me.chk_remise.UseVisualStyleBackColor = True
        '
        'Btn_remise
        '
        Me.Btn_remise.Location = New System.Drawing.Point(430, 18)
        Me.Btn_remise.Name = "Btn_remise"
        Me.Btn_remise.Size = New System.Drawing.Size(255, 25)
        Me.Btn_remise.TabIndex = 1
        Me.Btn_remise.Text = "Ouvrir le modèle de bordereau"
        Me.Btn_remise.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(15, 58)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(55, 13)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "Préfixe :"
        '
        'txt_ref_prefixe
        '
        Me.txt_ref_prefixe.Location = New System.Drawing.Point(110, 55)
        Me.txt_ref_prefixe.Name = "txt_ref_prefixe"
        Me.txt_ref_prefixe.ReadOnly = True
        Me.txt_ref_prefixe.Size = New System.Drawing.Size(110, 20)
        Me.txt_ref_prefixe.TabIndex = 3
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(235, 58)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(49, 13)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "Numéro :"
        '
        'txt_ref_num
        '
        Me.txt_ref_num.Location = New System.Drawing.Point(310, 55)
        Me.txt_ref_num.Name = "txt_ref_num"
        Me.txt_ref_num.ReadOnly = True
        Me.txt_ref_num.Size = New System.Drawing.Size(90, 20)
        Me.txt_ref_num.TabIndex = 5
        '
        'Btn_ref_modify
        '
        Me.Btn_ref_modify.Location = New System.Drawing.Point(430, 53)
        Me.Btn_ref_modify.Name = "Btn_ref_modify"
        Me.Btn_ref_modify.Size = New System.Drawing.Size(125, 24)
        Me.Btn_ref_modify.TabIndex = 6
        Me.Btn_ref_modify.Text = "Modifier"
        Me.Btn_ref_modify.UseVisualStyleBackColor = True
        '
        'Btn_ref_save
        '
        Me.Btn_ref_save.Enabled = False
        Me.Btn_ref_save.Location = New System.Drawing.Point(560, 53)
        Me.Btn_ref_save.Name = "Btn_ref_save"
        Me.Btn_ref_save.Size = New System.Drawing.Size(125, 24)
        Me.Btn_ref_save.TabIndex = 7
        Me.Btn_ref_save.Text = "Enregistrer"
        Me.Btn_ref_save.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(15, 92)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(533, 13)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "Référence de la prochaine remise : préfixe-numéro, le numéro augmente à chaque remise."
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(637, 105)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GroupBox5)
        Me.TabPage7.Controls.Add(Me.GroupBox7)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(712, 534)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Cabinet"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_nom)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_titre)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_adresse)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_tel)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_siren)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_adeli)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_email)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.txtcabinet_site)
        Me.GroupBox5.Controls.Add(Me.btn_saveinformations)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(700, 250)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Informations pour établir vos factures"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(74, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Prénom Nom :"
        '
        'txtcabinet_nom
        '
        Me.txtcabinet_nom.Location = New System.Drawing.Point(130, 25)
        Me.txtcabinet_nom.Name = "txtcabinet_nom"
        Me.txtcabinet_nom.Size = New System.Drawing.Size(555, 20)
        Me.txtcabinet_nom.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 55)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Votre Titre :"
        '
        'txtcabinet_titre
        '
        Me.txtcabinet_titre.Location = New System.Drawing.Point(130, 52)
        Me.txtcabinet_titre.Name = "txtcabinet_titre"
        Me.txtcabinet_titre.Size = New System.Drawing.Size(555, 20)
        Me.txtcabinet_titre.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 82)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(62, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Adresse : "
        '
        'txtcabinet_adresse
        '
        Me.txtcabinet_adresse.Location = New System.Drawing.Point(130, 79)
        Me.txtcabinet_adresse.Name = "txtcabinet_adresse"
        Me.txtcabinet_adresse.Size = New System.Drawing.Size(555, 20)
        Me.txtcabinet_adresse.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 109)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(74, 13)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Téléphone : "
        '
        'txtcabinet_tel
        '
        Me.txtcabinet_tel.Location = New System.Drawing.Point(130, 106)
        Me.txtcabinet_tel.Name = "txtcabinet_tel"
        Me.txtcabinet_tel.Size = New System.Drawing.Size(150, 20)
        Me.txtcabinet_tel.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 136)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "SIREN :"
        '
        'txtcabinet_siren
        '
        Me.txtcabinet_siren.Location = New System.Drawing.Point(130, 133)
        Me.txtcabinet_siren.Name = "txtcabinet_siren"
        Me.txtcabinet_siren.Size = New System.Drawing.Size(150, 20)
        Me.txtcabinet_siren.TabIndex = 9
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(300, 136)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(86, 13)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "Numéro ADELI :"
        '
        'txtcabinet_adeli
        '
        Me.txtcabinet_adeli.Location = New System.Drawing.Point(420, 133)
        Me.txtcabinet_adeli.Name = "txtcabinet_adeli"
        Me.txtcabinet_adeli.Size = New System.Drawing.Size(150, 20)
        Me.txtcabinet_adeli.TabIndex = 11
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 163)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(49, 13)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "e-mail :"
        '
        'txtcabinet_email
        '
        Me.txtcabinet_email.Location = New System.Drawing.Point(130, 160)
        Me.txtcabinet_email.Name = "txtcabinet_email"
        Me.txtcabinet_email.Size = New System.Drawing.Size(555, 20)
        Me.txtcabinet_email.TabIndex = 13
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 190)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(93, 13)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "Site Internet :"
        '
        'txtcabinet_site
        '
        Me.txtcabinet_site.Location = New System.Drawing.Point(130, 187)
        Me.txtcabinet_site.Name = "txtcabinet_site"
        Me.txtcabinet_site.Size = New System.Drawing.Size(555, 20)
        Me.txtcabinet_site.TabIndex = 15
        '
        'btn_saveinformations
        '
        Me.btn_saveinformations.Location = New System.Drawing.Point(445, 215)
        Me.btn_saveinformations.Name = "btn_saveinformations"
        Me.btn_saveinformations.Size = New System.Drawing.Size(240, 25)
        Me.btn_saveinformations.TabIndex = 16
        Me.btn_saveinformations.Text = "Enregistrer les informations"
        Me.btn_saveinformations.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtPref1)
        Me.GroupBox7.Controls.Add(Me.BtnFacturation)
        Me.GroupBox7.Controls.Add(Me.BtnDossier)
        Me.GroupBox7.Controls.Add(Me.BtnUT_documents)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 265)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(700, 170)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Choix du modèle de facture"
        '
        'txtPref1
        '
        Me.txtPref1.BackColor = System.Drawing.SystemColors.Control
        Me.txtPref1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPref1.Location = New System.Drawing.Point(15, 20)
        Me.txtPref1.Multiline = True
        Me.txtPref1.Name = "txtPref1"
        Me.txtPref1.ReadOnly = True
        Me.txtPref1.Size = New System.Drawing.Size(670, 50)
        Me.txtPref1.TabIndex = 0
        '
        'BtnFacturation
        '
        Me.BtnFacturation.Location = New System.Drawing.Point(15, 80)
        Me.BtnFacturation.Name = "BtnFacturation"
        Me.BtnFacturation.Size = New System.Drawing.Size(280, 28)
        Me.BtnFacturation.TabIndex = 1
        Me.BtnFacturation.Text = "Créer votre modèle de facture"
        Me.BtnFacturation.UseVisualStyleBackColor = True
        '
        'BtnDossier
        '
        Me.BtnDossier.Location = New System.Drawing.Point(15, 118)
        Me.BtnDossier.Name = "BtnDossier"
        Me.BtnDossier.Size = New System.Drawing.Size(280, 28)
        Me.BtnDossier.TabIndex = 2
        Me.BtnDossier.Text = "Installer les modèles de documents"
        Me.BtnDossier.UseVisualStyleBackColor = True
        '
        'BtnUT_documents
        '
        Me.BtnUT_documents.Location = New System.Drawing.Point(310, 118)
        Me.BtnUT_documents.Name = "BtnUT_documents"
        Me.BtnUT_documents.Size = New System.Drawing.Size(200, 28)
        Me.BtnUT_documents.TabIndex = 3
        Me.BtnUT_documents.Text = "Voir le tutoriel vidéo"
        Me.BtnUT_documents.UseVisualStyleBackColor = True
        '
        'TabPagefont
        '
        Me.TabPagefont.Controls.Add(Me.Label1)
        Me.TabPagefont.Controls.Add(Me.policeLabel)
        Me.TabPagefont.Controls.Add(Me.TextBox1)
        Me.TabPagefont.Controls.Add(Me.Button2)
        Me.TabPagefont.Location = New System.Drawing.Point(4, 22)
        Me.TabPagefont.Name = "TabPagefont"
        Me.TabPagefont.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagefont.Size = New System.Drawing.Size(712, 534)
        Me.TabPagefont.TabIndex = 7
        Me.TabPagefont.Text = "Police"
        Me.TabPagefont.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Police utilisée pour la saisie des notes :"
        '
        'policeLabel
        '
        Me.policeLabel.AutoSize = True
        Me.policeLabel.Location = New System.Drawing.Point(15, 45)
        Me.policeLabel.MaximumSize = New System.Drawing.Size(680, 0)
        Me.policeLabel.Name = "policeLabel"
        Me.policeLabel.Size = New System.Drawing.Size(111, 13)
        Me.policeLabel.TabIndex = 1
        Me.policeLabel.Text = "Police actuelle : "
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(15, 90)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(680, 150)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = "Aperçu : Portez ce vieux whisky au juge blond qui fume."
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(15, 250)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(220, 28)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Choisir la police..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TabPage_KeyWords
        '
        Me.TabPage_KeyWords.Controls.Add(Me.SplitContainer_KeyWordsTab)
        Me.TabPage_KeyWords.Controls.Add(Me.StatusStrip1)
        Me.TabPage_KeyWords.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_KeyWords.Name = "TabPage_KeyWords"
        Me.TabPage_KeyWords.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_KeyWords.Size = New System.Drawing.Size(712, 534)
        Me.TabPage_KeyWords.TabIndex = 8
        Me.TabPage_KeyWords.Text = "Mots clés"
        Me.TabPage_KeyWords.UseVisualStyleBackColor = True
        '
        'SplitContainer_KeyWordsTab
        '
        Me.SplitContainer_KeyWordsTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_KeyWordsTab.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer_KeyWordsTab.Name = "SplitContainer_KeyWordsTab"
        Me.SplitContainer_KeyWordsTab.Size = New System.Drawing.Size(706, 506)
        Me.SplitContainer_KeyWordsTab.SplitterDistance = 380
        Me.SplitContainer_KeyWordsTab.TabIndex = 0
        '
        'SplitContainer_KeyWordsTab.Panel1
        '
        Me.SplitContainer_KeyWordsTab.Panel1.Controls.Add(Me.DataGridViewStat)
        '
        'SplitContainer_KeyWordsTab.Panel2
        '
        Me.SplitContainer_KeyWordsTab.Panel2.Controls.Add(Me.GroupBox_KeyWords)
        '
        'DataGridViewStat
        '
        Me.DataGridViewStat.AllowUserToAddRows = False
        Me.DataGridViewStat.AllowUserToDeleteRows = False
        Me.DataGridViewStat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewStat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewStat.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewStat.Name = "DataGridViewStat"
        Me.DataGridViewStat.ReadOnly = True
        Me.DataGridViewStat.Size = New System.Drawing.Size(380, 506)
        Me.DataGridViewStat.TabIndex = 0
        '
        'GroupBox_KeyWords
        '
        Me.GroupBox_KeyWords.Controls.Add(Me.Button_Fill_DGV)
        Me.GroupBox_KeyWords.Controls.Add(Me.Label34)
        Me.GroupBox_KeyWords.Controls.Add(Me.Text_expression)
        Me.GroupBox_KeyWords.Controls.Add(Me.Label35)
        Me.GroupBox_KeyWords.Controls.Add(Me.Text_replace)
        Me.GroupBox_KeyWords.Controls.Add(Me.Button_Update_Keywords)
        Me.GroupBox_KeyWords.Controls.Add(Me.ProgressBar_keywords)
        Me.GroupBox_KeyWords.Controls.Add(Me.Label36)
        Me.GroupBox_KeyWords.Controls.Add(Me.Button_actualiseAutoCompleteKW)
        Me.GroupBox_KeyWords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_KeyWords.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_KeyWords.Name = "GroupBox_KeyWords"
        Me.GroupBox_KeyWords.Size = New System.Drawing.Size(322, 506)
        Me.GroupBox_KeyWords.TabIndex = 0
        Me.GroupBox_KeyWords.TabStop = False
        Me.GroupBox_KeyWords.Text = "Gestion des mots clés"
        '
        'Button_Fill_DGV
        '
        Me.Button_Fill_DGV.Location = New System.Drawing.Point(10, 22)
        Me.Button_Fill_DGV.Name = "Button_Fill_DGV"
        Me.Button_Fill_DGV.Size = New System.Drawing.Size(300, 26)
        Me.Button_Fill_DGV.TabIndex = 0
        Me.Button_Fill_DGV.Text = "Afficher les statistiques des mots clés"
        Me.Button_Fill_DGV.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(10, 62)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(136, 13)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "Remplacer le mot clé :"
        '
        'Text_expression
        '
        Me.Text_expression.Location = New System.Drawing.Point(10, 80)
        Me.Text_expression.Name = "Text_expression"
        Me.Text_expression.Size = New System.Drawing.Size(300, 20)
        Me.Text_expression.TabIndex = 2
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(10, 110)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(235, 13)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "par (vide pour supprimer le mot clé) :"
        '
        'Text_replace
        '
        Me.Text_replace.Location = New System.Drawing.Point(10, 128)
        Me.Text_replace.Name = "Text_replace"
        Me.Text_replace.Size = New System.Drawing.Size(300, 20)
        Me.Text_replace.TabIndex = 4
        '
        'Button_Update_Keywords
        '
        Me.Button_Update_Keywords.Location = New System.Drawing.Point(10, 160)
        Me.Button_Update_Keywords.Name = "Button_Update_Keywords"
        Me.Button_Update_Keywords.Size = New System.Drawing.Size(300, 26)
        Me.Button_Update_Keywords.TabIndex = 5
        Me.Button_Update_Keywords.Text = "Remplacer dans tous les dossiers"
        Me.Button_Update_Keywords.UseVisualStyleBackColor = True
        '
        'ProgressBar_keywords
        '
        Me.ProgressBar_keywords.Location = New System.Drawing.Point(10, 195)
        Me.ProgressBar_keywords.Name = "ProgressBar_keywords"
        Me.ProgressBar_keywords.Size = New System.Drawing.Size(300, 16)
        Me.ProgressBar_keywords.TabIndex = 6
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(10, 230)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(322, 13)
        Me.Label36.TabIndex = 7
        Me.Label36.Text = "Proposer les mots clés existants pendant la saisie :"
        '
        'Button_actualiseAutoCompleteKW
        '
        Me.Button_actualiseAutoCompleteKW.Location = New System.Drawing.Point(10, 250)
        Me.Button_actualiseAutoCompleteKW.Name = "Button_actualiseAutoCompleteKW"
        Me.Button_actualiseAutoCompleteKW.Size = New System.Drawing.Size(300, 26)
        Me.Button_actualiseAutoCompleteKW.TabIndex = 8
        Me.Button_actualiseAutoCompleteKW.Text = "Actualiser la saisie automatique"
        Me.Button_actualiseAutoCompleteKW.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 509)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(706, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_keywords})
        '
        'ToolStripStatusLabel_keywords
        '
        Me.ToolStripStatusLabel_keywords.Name = "ToolStripStatusLabel_keywords"
        Me.ToolStripStatusLabel_keywords.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel_keywords.Text = "Mots clés :"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OuvrirLeDossierDeSauvegardeToolStripMenuItem, Me.RéinitialiserLaDateDeLaDernièreSauvegardeToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(331, 48)
        '
        'OuvrirLeDossierDeSauvegardeToolStripMenuItem
        '
        Me.OuvrirLeDossierDeSauvegardeToolStripMenuItem.Name = "OuvrirLeDossierDeSauvegardeToolStripMenuItem"
        Me.OuvrirLeDossierDeSauvegardeToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.OuvrirLeDossierDeSauvegardeToolStripMenuItem.Text = "Ouvrir le dossier de sauvegarde"
        '
        'RéinitialiserLaDateDeLaDernièreSauvegardeToolStripMenuItem
        '
        Me.RéinitialiserLaDateDeLaDernièreSauvegardeToolStripMenuItem.Name = "RéinitialiserLaDateDeLaDernièreSauvegardeToolStripMenuItem"
        Me.RéinitialiserLaDateDeLaDernièreSauvegardeToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.RéinitialiserLaDateDeLaDernièreSauvegardeToolStripMenuItem.Text = "Réinitialiser la date de la dernière sauvegarde"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'OpenFileAccess
        '
        Me.OpenFileAccess.FileName = "OpenFileAccess"
        '
        'frmPreference
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 560)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPreference"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Questionnaire.ResumeLayout(False)
        Me.Questionnaire.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPagefont.ResumeLayout(False)
        Me.TabPagefont.PerformLayout()
        Me.TabPage_KeyWords.ResumeLayout(False)
        Me.TabPage_KeyWords.PerformLayout()
        Me.SplitContainer_KeyWordsTab.Panel1.ResumeLayout(False)
        Me.SplitContainer_KeyWordsTab.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_KeyWordsTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_KeyWordsTab.ResumeLayout(False)
        Me.GroupBox_KeyWords.ResumeLayout(False)
        Me.GroupBox_KeyWords.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewStat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
