Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports System.IO
''' <summary>
''' Editor window that edits a copy of a caller's RichTextBox content and writes it back into the
''' current consultation record through SaveModif.
''' </summary>
Public Class tit_editeur

    '--Déclaration de la structure STRUCT_CHAR_RANGE--
    Private Structure STRUCT_CHAR_RANGE
        ''' <summary>
        ''' Sequential layout matching the Win32 CHARRANGE pair; it is marshalled as is, so field
        ''' order and types must not change. A cpMax of -1 would mean "to the end of the text".
        ''' </summary>
        Dim cpMin As Integer 'premier caractère
        Dim cpMax As Integer 'dernier caractère
    End Structure

    '--Déclaration de la structure STRUCT_RECT--
    Private Structure STRUCT_RECT
        ''' <summary>
        ''' Matches the Win32 RECT layout. FormatRange fills it in twips, not pixels.
        ''' </summary>
        Dim left As Integer
        Dim top As Integer
        Dim right As Integer
        Dim bottom As Integer
    End Structure

    '--Déclaration de la structure STRUCT_FORMAT_RANGE--
    Private Structure STRUCT_FORMAT_RANGE
        ''' <summary>
        ''' Matches the Win32 FORMATRANGE layout, passed by pointer with EM_FORMATRANGE. Field order
        ''' is part of the contract with the control.
        ''' </summary>
        Dim hdc As IntPtr
        Dim hdcTarget As IntPtr
        Dim rc As STRUCT_RECT
        Dim rcPage As STRUCT_RECT
        Dim chrg As STRUCT_CHAR_RANGE
    End Structure

    '--Déclaration de la structure STRUCT_CHAR_FORMAT--
    Private Structure STRUCT_CHAR_FORMAT 'définit les propriétés des formats de caractères
        ''' <summary>
        ''' Matches the Win32 CHARFORMAT layout, not CHARFORMAT2. cbSize tells the control which
        ''' version it receives, so it must be set from Marshal.SizeOf before each send.
        ''' </summary>
        Dim cbSize As Integer
        Dim dwMask As UInt32
        Dim dwEffects As UInt32
        Dim yHeight As Integer
        Dim yOffset As Integer
        Dim crTextColor As Integer
        Dim bCharSet As Byte
        Dim bPitchAndFamily As Byte
        ''' <summary>
        ''' The face name is a fixed inline buffer of 32 characters, terminating null included. The
        ''' marshaller needs the fixed size to lay out the structure.
        ''' </summary>
        <Runtime.InteropServices.MarshalAsAttribute(Runtime.InteropServices.UnmanagedType.ByValArray, _
                            SizeConst:=32)> _
        Dim szFaceName() As Char
    End Structure


    ''' <summary>
    ''' Only its Name and Extension are used. The type holds a file path, not a folder.
    ''' </summary>
    Dim snom_fichier As IO.DirectoryInfo 'nom du document sans le chemin
    Dim schemin_fichier As String 'chemin du fichier
    Dim document_modifie As Boolean 'valeur booléenne : True=document_modifié, false= document non modifié
    ''' <summary>
    ''' Counts TextChanged events. The first two never mark the document modified. It is never reset
    ''' in this class.
    ''' </summary>
    Dim transmis As Integer = 0
    Dim oStyle_selection As Style_selection 'contient les informations de style de texte

    Dim sFontselectionnee As Object
    Dim sTailleselectionnee As Object
    Dim Tailleselectionnee_toolstrip As Object
    Dim strDocTitre As String 'contient le nom SANS L'EXTENSION du document actif
    Dim oOccurence_recherche As occurence_recherche

    Public Event ExitApplication As EventHandler

    'Variables propres à la procedure gérant l'aperçu avant imprission
    Private m_nFirstCharOnPage As Integer
    ''' <summary>
    ''' Page number printed in the footer. It is set to 1 on load and incremented once per extra
    ''' page.
    ''' </summary>
    Private ipage As Integer
    Private bTailleAppliquee As Boolean

    ''' <summary>
    ''' Receives the edited RTF on save. It must be set before SaveModif runs, or the assignment
    ''' throws.
    ''' </summary>
    Public appelant As System.Windows.Forms.RichTextBox 'richtextbox appelant
    Public idAppelant As Integer 'id de l'appelant
    Public id_client As String 'login en ligne du client : utile pour récupérer les résultats de questionnaire

    ''--Déclaration des constantes utilisées pour activer la fonctionnalité d'aperçu--

    'Constantes des messages, repris de Richedit.h de win32api
    Const WM_USER As Integer = 1024
    ''' <summary>
    ''' Values as in richedit.h: EM_FORMATRANGE = 1024 + 57 = 1081, EM_GETCHARFORMAT = 1082,
    ''' EM_SETCHARFORMAT = 1024 + 68 = 1092.
    ''' </summary>
    Const EM_FORMATRANGE As Integer = WM_USER + 57
    Const EM_GETCHARFORMAT As Integer = WM_USER + 58
    Const EM_SETCHARFORMAT As Integer = WM_USER + 68
    '--Déclaration des constantes d'effets pour la mise en forme texte
    Dim SCF_SELECTION As Integer
    Dim SCF_WORD As Integer
    Dim SCF_ALL As Integer


    '--Déclaration des constantes d'effets pour la mise en forme texte
    Const CFM_BOLD As Long = &H1&
    Const CFM_ITALIC As Long = &H2&
    Const CFM_UNDERLINE As Long = &H4&
    Const CFM_STRIKEOUT As Long = &H8&
    Const CFM_PROTECTED As Long = &H10&
    Const CFM_LINK As Long = &H20&
    Const CFM_SIZE As Long = &H80000000L
    Const CFM_COLOR As Long = &H40000000
    Const CFM_FACE As Long = &H20000000
    Const CFM_OFFSET As Long = &H10000000
    Const CFM_CHARSET As Long = &H8000000


    Const CFE_BOLD As Long = &H1&
    Const CFE_ITALIC As Long = &H2&
    Const CFE_UNDERLINE As Long = &H4&
    Const CFE_STRIKEOUT As Long = &H8&
    Const CFE_PROTECTED As Long = &H10&
    Const CFE_LINK As Long = &H20&
    Const CFE_AUTOCOLOR As Long = &H40000000


    '--Déclaration des fonctions utilisées pour la fonctionnalité d'aperçu avant impression--

    <Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, _
                         ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
    End Function

    ''--Déclaration de la procédure displabel(texte interface utilisateur)--

    Public Sub displabel()

        ' Menu captions come from the language table by fixed index. The trailing comments give
        ' the default French text for each index.
        FichierToolStripMenuItem.Text = langue.label(233) '= "&Fichier"
        EnregistrersousToolStripMenuItem.Text = langue.label(234) '= "Exporter &sous"
        AperçuavantimpressionToolStripMenuItem.Text = langue.label(235) '= "Aperçu a&vant impression"
        ImprimerToolStripMenuItem.Text = langue.label(236) '= "&Imprimer"
        QuitterToolStripMenuItem.Text = langue.label(237) '= "&Fermer l'éditeur"
        EditionToolStripMenuItem.Text = langue.label(238) '= "&Edition"
        AnnulerToolStripMenuItem.Text = langue.label(239) '= "Annuler"
        RétablirToolStripMenuItem.Text = langue.label(240) '= "Rétablir"
        CouperToolStripMenuItem.Text = langue.label(241) '= "Couper"
        CopierToolStripMenuItem.Text = langue.label(242) '= "Copier"
        CollerToolStripMenuItem.Text = langue.label(243) '= "Coller"
        SélectionnertoutToolStripMenuItem.Text = langue.label(244) '= "Sélectionner tout"
        FormatToolStripMenuItem.Text = langue.label(245) '= "Format"
        PoliceToolStripMenuItem.Text = langue.label(246) '= "Police..."

        'opérations des utilisateurs avancés
        If AdvancedUser Then
            ' The item that asks for an arbitrary online login is shown only to advanced users.
            ' The item that uses id_client stays visible for everyone.
            CollerLesRésultatsDesQuestionnairesÀPartirDuLoginEnLigneToolStripMenuItem.Visible = True
        Else
            CollerLesRésultatsDesQuestionnairesÀPartirDuLoginEnLigneToolStripMenuItem.Visible = False
        End If
 
    End Sub

    ''' <summary>
    ''' Returns True only when the therapy label of the patient shown in Consultations is "TCC",
    ''' compared in upper case. Any failure returns False: a non-numeric id, no row, or a database
    ''' error.
    ''' </summary>
    Public Shared Function QuelleApproche() As Boolean

        Try
            ' Implicit conversion of the label text. A non-numeric text throws and lands in the
            ' Catch.
            Dim id As Integer = Consultations.LblSaveID.Text
            Dim data As Data.DataSet = SQL.connex("select therapie.label_therapie from patientnew inner join therapie on patientnew.therapie=therapie.idx where patientnew.patientid=" & id)
            Console.WriteLine("ID = " & id & " résultat SQL = " & data.Tables(0).Rows(0)(0).ToString.ToUpper())
            ' Rows(0) throws when the patient has no matching therapy. That case also gives False.
            If data.Tables(0).Rows(0)(0).ToString.ToUpper = "TCC" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Order matters. displabel and the style objects must exist before
    ''' initialiser_a_partir_options. Selecting the font and size there raises the combo events, and
    ''' those read and write oStyle_selection.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The spell-check button is offered only when Word is installed, because it drives Word
        ' through COM interop.
        If isWordInstalled Then
            ToolStripButton1.Visible = True
            ToolStripButton1.Enabled = True
        Else
            ToolStripButton1.Visible = False
            ToolStripButton1.Enabled = False

        End If

        displabel()

        oStyle_selection = New Style_selection
        oOccurence_recherche = New occurence_recherche

        ipage = 1
        document_modifie = False
        schemin_fichier = ""

        ' Selecting default font and size here raises SelectedIndexChanged. That applies the style
        ' to the current selection of the empty control.
        initialiser_a_partir_options()

        Dim approche As Boolean = QuelleApproche()

        LoadPreset()


    End Sub

    ''' <summary>
    ''' Each of the ten presets is handled the same way. Visibility is re-evaluated every time this
    ''' runs, so a preset that was cleared gets hidden again.
    ''' </summary>
    Private Sub LoadPreset()
        ' A preset is shown only if its stored RTF is longer than 150 characters. The menu caption
        ' comes from the value; the pasted content comes from the comment.
        If GetCommentaire_settings("preset1").Length > 150 Then
            Preset1ToolStripMenuItem.Text = GetValue_settings("preset1")
            Preset1ToolStripMenuItem.Visible = True
        Else
            Preset1ToolStripMenuItem.Visible = False
        End If

        If GetCommentaire_settings("preset2").Length > 150 Then
            Preset2ToolStripMenuItem.Text = GetValue_settings("preset2")
            Preset2ToolStripMenuItem.Visible = True
        Else
            Preset2ToolStripMenuItem.Visible = False
        End If

        If GetCommentaire_settings("preset3").Length > 150 Then
            Preset3ToolStripMenuItem.Text = GetValue_settings("preset3")
            Preset3ToolStripMenuItem.Visible = True
        Else
            Preset3ToolStripMenuItem.Visible = False
        End If

        If GetCommentaire_settings("preset4").Length > 150 Then
            Preset4ToolStripMenuItem.Text = GetValue_settings("preset4")
            Preset4ToolStripMenuItem.Visible = True
        Else
            Preset4ToolStripMenuItem.Visible = False
        End If

        If GetCommentaire_settings("preset5").Length > 150 Then
            Preset5ToolStripMenuItem.Text = GetValue_settings("preset5")
            Preset5ToolStripMenuItem.Visible = True
        Else
            Preset5ToolStripMenuItem.Visible = False
        End If

        If GetCommentaire_settings("preset6").Length > 150 Then
            Preset6ToolStripMenuItem.Text = GetValue_settings("preset6")
            Preset6ToolStripMenuItem.Visible = True
        Else
            Preset6ToolStripMenuItem.Visible = False
        End If

        If GetCommentaire_settings("preset7").Length > 150 Then
            Preset7ToolStripMenuItem.Text = GetValue_settings("preset7")
            Preset7ToolStripMenuItem.Visible = True
        Else
            Preset7ToolStripMenuItem.Visible = False
        End If

        If GetCommentaire_settings("preset8").Length > 150 Then
            Preset8ToolStripMenuItem.Text = GetValue_settings("preset8")
            Preset8ToolStripMenuItem.Visible = True
        Else
            Preset8ToolStripMenuItem.Visible = False
        End If

        If GetCommentaire_settings("preset9").Length > 150 Then
            Preset9ToolStripMenuItem.Text = GetValue_settings("preset9")
            Preset9ToolStripMenuItem.Visible = True
        Else
            Preset9ToolStripMenuItem.Visible = False
        End If

        If GetCommentaire_settings("preset10").Length > 150 Then
            Preset10ToolStripMenuItem.Text = GetValue_settings("preset10")
            Preset10ToolStripMenuItem.Visible = True
        Else
            Preset10ToolStripMenuItem.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Offers to save when the window closes. Answering No closes without saving, and nothing here
    ''' cancels the close.
    ''' </summary>
    Private Sub MainForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing


        ' SaveModif hides the form first, so a close that follows a save sees Visible = False and
        ' does not ask again.
        If document_modifie And Me.Visible Then

            If langue.message("42", vbYesNo) = vbYes Then
                SaveModif()
            End If

        End If

    End Sub

    '--déclaration des procédures événementielles commandes menu...--

    Private Sub FermerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fermer()
    End Sub

    Private Sub EnregistrerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        enregistrer()
    End Sub

    Private Sub EnregistrersousToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnregistrersousToolStripMenuItem.Click
        enregistrer_sous()
    End Sub

    Private Sub AperçuavantimpressionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AperçuavantimpressionToolStripMenuItem.Click
        apercu_avant_impression()
    End Sub

    Private Sub ImprimerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimerToolStripMenuItem.Click
        imprimer()
    End Sub

    Private Sub QuitterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitterToolStripMenuItem.Click
        fermer()
    End Sub

    Private Sub AnnulerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnulerToolStripMenuItem.Click
        annuler()
    End Sub

    Private Sub RétablirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RétablirToolStripMenuItem.Click
        retablir()
    End Sub

    Private Sub CouperToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CouperToolStripMenuItem.Click
        couper()
    End Sub

    Private Sub CopierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopierToolStripMenuItem.Click
        copier()
    End Sub

    Private Sub CollerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollerToolStripMenuItem.Click
        coller()
    End Sub

    Private Sub SélectionnertoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SélectionnertoutToolStripMenuItem.Click
        selectionner_tout()
    End Sub

    Private Sub PoliceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PoliceToolStripMenuItem.Click
        police()
    End Sub

    Private Sub AGaucheToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        aligner_gauche()
    End Sub

    Private Sub AuCentreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        aligner_centre()
    End Sub

    Private Sub ÀDroiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        aligner_droite()
    End Sub

    Private Sub StyleDePuceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mettre_puces()
    End Sub

    '--déclaration des procedures événementielles barre d'outil...--

    Private Sub SaveModif()

        ' In update mode the consultation screen is switched to the patient the editor was opened
        ' for. This happens before the RTF is copied back and saved, so Save_Modif works on that
        ' patient.
        If Consultations.MajPatient.mode = "update" Then

            ' CInt on the label text throws if the label is not numeric.
            If Not CInt(Consultations.LblSaveID.Text) = idAppelant Then
                Consultations.ChangePatientCourant(idAppelant)
            End If

        End If

        ' Only the RTF is handed back. The caller's control receives the full formatted content,
        ' replacing what it held.
        appelant.Rtf = titRichTxtCtrl.Rtf

        ' The editor is hidden, not closed, so its state stays in memory. The later Closing check
        ' skips the prompt because Visible is False.
        Me.Hide()
        Consultations.Show()
        Consultations.Save_Modif()

    End Sub
    Private Sub EnregistrerToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnregistrerToolStripButton.Click
        SaveModif()


    End Sub

    Private Sub CouperToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CouperToolStripButton.Click
        couper()
    End Sub

    Private Sub CopierToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopierToolStripButton.Click
        copier()
    End Sub

    Private Sub CollerToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollerToolStripButton.Click
        coller()
    End Sub

    Private Sub AnnulerStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnulerStripButton.Click
        annuler()
    End Sub

    Private Sub retablirStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retablirStripButton.Click
        retablir()
    End Sub

    Private Sub GrasStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrasStripButton.Click
        gras()
    End Sub

    Private Sub ItalicStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItalicStripButton.Click
        italic()
    End Sub

    Private Sub soulignerStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles soulignerStripButton.Click
        souligner()
    End Sub

    Private Sub barrerStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles barrerStripButton.Click
        barrer()
    End Sub

    Private Sub cboFontFamily_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFontFamily.SelectedIndexChanged

        Try
            If cboFontFamily.Text <> "" Or Not IsNumeric(cboFontFamily.Text) Then
                recuperer_style_selection()
                ' The FontFamily constructor throws for a name that is not installed. The empty
                ' Catch then leaves the selection unchanged.
                Dim oFontFamily As New FontFamily(cboFontFamily.Text)
                sFontselectionnee = cboFontFamily.Items(cboFontFamily.SelectedIndex)
                oStyle_selection.police = oFontFamily
                recreer_style_selection()
                mettre_a_jour_barre_outil()
                titRichTxtCtrl.Focus()
            Else
                recuperer_style_selection()
                recreer_style_selection()
                mettre_a_jour_barre_outil()
                titRichTxtCtrl.Focus()
            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Sub couleurfondStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles couleurfondStripButton.Click
        police()
    End Sub
    
    Private Sub cboTaille_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTaille.SelectedIndexChanged

        Try
            ' The current selection style is read first, so that only the size changes. Bold,
            ' italic, colours and face are kept.
            recuperer_style_selection()
            ' Items are the strings "8" to "72", so CInt always gets a whole number here.
            oStyle_selection.taille = CInt(cboTaille.Items(cboTaille.SelectedIndex))
            recreer_style_selection()
            mettre_a_jour_barre_outil()
            titRichTxtCtrl.Focus()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cboTaille_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTaille.TextChanged

        Try
            ' Text that is empty or not numeric is never applied as a size. The size last applied
            ' from this box, if any, is undone instead.
            If cboTaille.Text = "" Or Not IsNumeric(cboTaille.Text) Then
                If bTailleAppliquee Then titRichTxtCtrl.Undo()
                bTailleAppliquee = False
            Else
                recuperer_style_selection()
                oStyle_selection.taille = CSng(cboTaille.Text)
                recreer_style_selection()
                bTailleAppliquee = True
                mettre_a_jour_barre_outil()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub couleurtexteStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles couleurtexteStripButton.Click
        couleur_texte()
    End Sub

    Private Sub couleurfondToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles couleurfondToolStripButton.Click
        couleur_arriereplan_texte()
    End Sub

    Private Sub retraitStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retraitStripButton.Click
        indenter()
    End Sub

    Private Sub retirerretraitStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retirerretraitStripButton.Click
        deindenter()
    End Sub

    Private Sub AlignementGaucheToolstripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignementGaucheToolstripButton.Click
        aligner_gauche()
    End Sub

    Private Sub centrerToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles centrerToolStripButton1.Click
        aligner_centre()
    End Sub

    Private Sub AlignementdroitToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignementdroitToolStripButton.Click
        aligner_droite()
    End Sub

    Private Sub pucesStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pucesStripButton.Click
        mettre_puces()
    End Sub

    '--déclaration des procédures événementielles spécifiques au contrôle RichtextBox()--

    Private Sub RichTextBox1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs)
        Try
            Process.Start(e.LinkText)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Keeps the toolbar in step with the formatting at the caret. Because it writes the combos, it
    ''' can raise their change events again.
    ''' </summary>
    Private Sub titRichTxtCtrl_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles titRichTxtCtrl.SelectionChanged
        recuperer_style_selection()
        mettre_a_jour_barre_outil()
        bTailleAppliquee = False
    End Sub

    Private Sub titRichTxtCtrl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles titRichTxtCtrl.TextChanged
        ' The first two text changes do not count as edits. From the third on, the document is
        ' marked modified. Saving clears document_modifie but not this counter.
        transmis += 1
        If transmis > 2 Then
            modifier_etat_document()
        End If
    End Sub

    '-- déclaration des procedures--

    Sub initialiser_a_partir_options()

        Dim i As Integer
        Dim index As Integer

        'POLICE
        Try
            ' The font list is rebuilt from every installed family, in the order
            ' FontFamily.Families returns them.
            If cboFontFamily.Items.Count > 0 Then cboFontFamily.Items.Clear()

            For i = 0 To FontFamily.Families.Length - 1
                'récupérer le nom des familles de police
                cboFontFamily.Items.Add(FontFamily.Families(i).Name)

            Next

            If cboFontFamily.Items.Count = 0 Then

            Else

                ' récupérer le réglage de police
                If My.Settings.option_police = "" Then

                    ' Verdana is the fallback when no font is stored in the settings. If it is not
                    ' installed, FindString gives -1 and no font is selected.
                    sFontselectionnee = "Verdana"
                    index = Me.cboFontFamily.FindString(sFontselectionnee.ToString)

                    If index = -1 Then
                    Else
                        cboFontFamily.SelectedIndex = index ' sélectionner fichier option
                    End If

                Else

                    sFontselectionnee = My.Settings.option_police
                    index = Me.cboFontFamily.FindString(sFontselectionnee.ToString)

                    If index = -1 Then
                    Else
                        cboFontFamily.SelectedIndex = index ' sélectionner fichier option
                    End If

                End If
            End If

        Catch ex As Exception

        End Try

        'COULEUR DU TEXTE
        Try
            If My.Settings.option_color_texte = Nothing Then

            Else
                'appliquer couleur texte
                titRichTxtCtrl.SelectionColor = My.Settings.option_color_texte
            End If


        Catch ex As Exception

        End Try


        'TAILLE DE POLICE
        Try
            If My.Settings.option_taille_police = 0 Then

                ' Size 10 is the fallback when the stored size is 0. FindString matches by prefix,
                ' so the first item starting with the text is chosen.
                Tailleselectionnee_toolstrip = 10
                index = Me.cboTaille.FindString(Tailleselectionnee_toolstrip.ToString)

                If index = -1 Then
                Else
                    cboTaille.SelectedIndex = index ' sélectionner fichier option
                End If

            Else

                Tailleselectionnee_toolstrip = My.Settings.option_taille_police
                index = Me.cboTaille.FindString(Tailleselectionnee_toolstrip.ToString)

                If index = -1 Then
                Else
                    cboTaille.SelectedIndex = index ' sélectionner fichier option
                End If
            End If

        Catch ex As Exception

        End Try


        'TRANSPARENCE
        Try
            ' The stored value is in tenths. For example, 8 gives an Opacity of 0.8. A stored 0
            ' counts as Nothing and leaves the form opaque.
            If My.Settings.option_transparence = Nothing Then

            Else
                'appliquer mode  transparence
                Me.Opacity = My.Settings.option_transparence * 0.1
            End If

        Catch ex As Exception

        End Try

        'MODE toolstrip
        Try
            If My.Settings.option_rendermode = Nothing Then

            Else
                'appliquer le mode choisi
                Select Case My.Settings.option_rendermode

                    ' ManagerRenderMode and Professional both end up applying Professional. The
                    ' System mode also clears the form background image.
                    Case Windows.Forms.ToolStripRenderMode.ManagerRenderMode

                        SetRenderer(Me, ToolStripRenderMode.Professional)

                    Case Windows.Forms.ToolStripRenderMode.Professional

                        ToolStrip1.BackgroundImage = Nothing
                        SetRenderer(Me, ToolStripRenderMode.Professional)

                    Case Windows.Forms.ToolStripRenderMode.System

                        Me.BackgroundImage = Nothing
                        SetRenderer(Me, ToolStripRenderMode.System)

                End Select

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub SetRenderer(ByVal ctl As Control, ByVal renderMode As ToolStripRenderMode)

        ' Walks the whole control tree recursively. Any child exposing a RenderMode property, such
        ' as a ToolStrip or StatusStrip, receives the mode through reflection.
        For Each child As Control In ctl.Controls
            Dim renderModeProperty As System.ComponentModel.PropertyDescriptor = _
                System.ComponentModel.TypeDescriptor.GetProperties(child)("RenderMode")
            If renderModeProperty IsNot Nothing Then
                renderModeProperty.SetValue(child, renderMode)
            End If
            If ctl.Controls.Count > 0 Then
                SetRenderer(child, renderMode)
            End If
        Next child

    End Sub

    Sub nouveau()
        statusDocument.Text = "Pret"
    End Sub

    Sub fermer()


        Try
            ' Window position and size are stored before closing. tit_editeur_FormClosed stores
            ' them again, so both paths write the same four settings.
            My.Settings.FormX = Me.Location.X
            My.Settings.FormY = Me.Location.Y
            My.Settings.FormH = Me.Height
            My.Settings.FormW = Me.Width

            Me.Close()

        Catch ex As Exception
            MessageBox.Show("problême rencontré : impossible de fermer le  formulaire " & Environment.NewLine & ex.Message)
        End Try

    End Sub

    Sub enregistrer()

        ' With no file path yet, this falls through to Save As.
        If schemin_fichier <> "" Then
            Try
                If My.Computer.FileSystem.FileExists(schemin_fichier) Then
                    snom_fichier = New IO.DirectoryInfo(schemin_fichier) 'créer objet fileinfo pour chaque fichier
                    ' Dispatch is on the exact extension string. Select Case compares
                    ' case-sensitively under the default Option Compare Binary, so ".TXT" reaches
                    ' Case Else.
                    Select Case snom_fichier.Extension 'évaluation type de document

                        Case ".txt" 'CAS D'UN FICHIER AU FORMAT TEXTE

                            Try
                                ' Text export writes only the plain text. All formatting is
                                ' dropped.
                                My.Computer.FileSystem.WriteAllText(schemin_fichier, titRichTxtCtrl.Text, False)
                                document_modifie = False
                                Text = snom_fichier.Name
                                statusDocument.Text = "document enregistré"

                            Catch ex As Exception
                                langue.message(ex.Message & Text, MsgBoxStyle.Exclamation)
                            End Try


                        Case ".rtf" 'CAS D'UN FICHIER AU FORMAT RTF

                            Try
                                ' SaveFile with a path alone writes the content as RTF.
                                titRichTxtCtrl.SaveFile(schemin_fichier)
                                document_modifie = False
                                Text = snom_fichier.Name
                                statusDocument.Text = "document enregistré"

                            Catch ex As Exception
                                langue.message(ex.Message & Text, MsgBoxStyle.Exclamation)
                            End Try


                        Case Else 'CAS D'UN FICHIER AU FORMAT WORD

                            MessageBox.Show("format Word non reconnu")

                    End Select

                Else
                    MessageBox.Show("le fichier n'existe pas ou a été supprimé, sélectionner Enregistrer sous pour resauvegarder le fichier")
                End If

            Catch ex As Exception
                Throw ex
            End Try

        Else

            enregistrer_sous()
        End If

    End Sub

    Sub enregistrer_sous()

        ' Export only writes a file. Unlike SaveModif, it does not update the patient record.
        Dim oSaveFileDialog As New SaveFileDialog()

        Try
            With oSaveFileDialog

                .AddExtension = True
                .CheckPathExists = True
                .CreatePrompt = False
                .OverwritePrompt = True
                .ValidateNames = True

                .CheckFileExists = False
                .CheckPathExists = False
                .DereferenceLinks = True
                .Filter = "Document texte (*.txt)|*.txt|Document au format RTF (*.rtf)|*.rtf|Tous les documents (*.*)|*.*"
                .RestoreDirectory = False
                .ShowHelp = False
                .Title = "Sauvergarder sous..."
                .ValidateNames = True

                Dim result As DialogResult = .ShowDialog()

                If (result = DialogResult.OK) Then

                    Try
                        ' A full path is wrapped only to read its Name and Extension. The file
                        ' need not exist.
                        snom_fichier = New IO.DirectoryInfo(oSaveFileDialog.FileName) 'obtenir nom fichier du Path complet

                        Select Case snom_fichier.Extension

                            Case ".txt" 'CAS D'UN FICHIER AU FORMAT TEXTE####

                                Try
                                    My.Computer.FileSystem.WriteAllText(.FileName, titRichTxtCtrl.Text, False)
                                    schemin_fichier = oSaveFileDialog.FileName
                                    Text = snom_fichier.Name
                                    document_modifie = False
                                    statusDocument.Text = "document enregistré"

                                Catch ex As Exception
                                    langue.message(ex.Message & Text, MsgBoxStyle.Exclamation)
                                End Try


                            Case ".rtf" 'CAS D'UN FICHIER AU FORMAT RTF

                                Try
                                    titRichTxtCtrl.SaveFile(oSaveFileDialog.FileName)
                                    schemin_fichier = oSaveFileDialog.FileName
                                    Text = snom_fichier.Name
                                    document_modifie = False
                                    statusDocument.Text = "document enregistré"

                                Catch ex As Exception
                                    langue.message(ex.Message & Text, MsgBoxStyle.Exclamation)
                                End Try


                            Case Else 'CAS D'UN FICHIER AU FORMAT WORD

                                MessageBox.Show("format Word non reconnu", "Attention ...", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                        End Select

                    Catch ex As Exception
                        Throw ex
                    End Try


                End If

            End With

        Catch ex As Exception

            langue.message(ex.Message & Text, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    Sub quitter()
        ExitApp()
    End Sub

    Sub ExitApp()

        ' Other forms get a chance to veto through ExitApplication and the shared m_CancelExit
        ' flag. A veto is consumed by being reset to False.
        Try ' Quit the application
            ' Check to see if any forms are open, other than MainForm
            If My.Application.OpenForms.Count > 1 Then
                ' Raised so other forms can cancel shutdown
                RaiseEvent ExitApplication(Me, Nothing)
                ' Check if any form demands shutdown
                If Forms.m_CancelExit Then
                    ' This global flag is used by the forms to signal a requested
                    ' cancel of the shutdown
                    Forms.m_CancelExit = False ' reset the cancel flag
                    Return
                Else ' Close MainForm and then quit the app
                    ' Close the main application form and exit the application
                    ' Note: Forms must be set up to cancel shutdown on the Closing event
                    My.Application.OpenForms(0).Close()
                    ' Closing the main form can itself set m_CancelExit from a Closing handler. In
                    ' that case the application is not exited.
                    If Forms.m_CancelExit Then Return
                    Application.Exit()
                End If
            Else ' If only one form is open then close it (not exit)
                Me.Close()
            End If
        Catch x As Exception
            MessageBox.Show(x.Message, x.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
        End Try

    End Sub

    Sub modifier_etat_document()

        Try

            ' The "*" is added to the title only on the clean-to-modified transition, so repeated
            ' edits add it once.
            If document_modifie = False Then
                document_modifie = True
                Text = Text & "*"
                statusDocument.Text = "document modifié"

            Else

            End If

        Catch ex As Exception
            'rien faire

        End Try

    End Sub

    Sub a_propos()

        Dim oAboutbox As New AboutBox

        Try
            oAboutbox.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

    'déclarations procédures mise en forme texte

    Sub recuperer_style_selection()
        Try
            Dim stextfont As System.Drawing.Font
            ' SelectionFont is Nothing when the selection mixes fonts. The next line then throws,
            ' and oStyle_selection keeps its previous values.
            stextfont = titRichTxtCtrl.SelectionFont
            oStyle_selection.police = stextfont.FontFamily
            oStyle_selection.taille = stextfont.Size
            oStyle_selection.gras = stextfont.Bold
            oStyle_selection.italic = stextfont.Italic
            oStyle_selection.souligne = stextfont.Underline
            oStyle_selection.barre = stextfont.Strikeout
            oStyle_selection.couleur = titRichTxtCtrl.SelectionColor
            oStyle_selection.couleur_fond = titRichTxtCtrl.SelectionBackColor


        Catch ex As Exception

        End Try
    End Sub

    Sub recreer_style_selection()
        ' The style starts as Regular (0). Each flag set in oStyle_selection adds its bit.
        Dim style As System.Drawing.FontStyle

        Try
            If oStyle_selection.gras = True Then
                style = style Or FontStyle.Bold
            End If

            If oStyle_selection.italic = True Then
                style = style Or FontStyle.Italic
            End If

            If oStyle_selection.souligne = True Then
                style = style Or FontStyle.Underline
            End If

            If oStyle_selection.barre = True Then
                style = style Or FontStyle.Strikeout
            End If

            ' One new font is built and applied to the whole selection. A selection that mixed
            ' fonts or styles becomes uniform.
            Dim nFont As New Font(oStyle_selection.police, oStyle_selection.taille, style)
            titRichTxtCtrl.SelectionFont = nFont
            titRichTxtCtrl.SelectionBackColor = oStyle_selection.couleur_fond
            titRichTxtCtrl.SelectionColor = oStyle_selection.couleur

        Catch ex As Exception

        End Try
    End Sub

    Sub mettre_a_jour_barre_outil()

        'PARTIE POLICE

        'récuperer police selectionnée dans le RichTextBox
        Try

            Dim index As Integer
            ' Selecting a different index raises cboFontFamily_SelectedIndexChanged, which applies
            ' the font again. Selecting the same index raises nothing.
            sFontselectionnee = oStyle_selection.police.Name
            index = Me.cboFontFamily.FindString(sFontselectionnee.ToString)

            If index = -1 Then
            Else
                cboFontFamily.SelectedIndex = index ' sélectionner fichier option
            End If

        Catch ex As Exception
        End Try

        'PARTIE TAILLE

        'récuperer la taille selectionné dans le RichTextBox
        Try
            Dim index As Integer
            sTailleselectionnee = oStyle_selection.taille
            ' A size missing from the list, for example 7 or 7.5, is written into the combo text.
            ' That raises TextChanged, which applies the same size again.
            index = Me.cboTaille.FindStringExact(sTailleselectionnee.ToString)

            If index = -1 Then
                'répercuter dans le texte sur new option
                cboTaille.Text = oStyle_selection.taille.ToString
            Else
                cboTaille.SelectedIndex = index ' sélectionner fichier option
            End If

        Catch ex As Exception

        End Try


        'PARTIE GRAS, italique souligne et barré

        'recuperer style gras

        Try
            'récupérer la modifictation apportée
            If oStyle_selection.gras = True Then
                GrasStripButton.Checked = True
            Else
                GrasStripButton.Checked = False
            End If

            If oStyle_selection.italic = True Then
                ItalicStripButton.Checked = True
            Else
                ItalicStripButton.Checked = False
            End If

            If oStyle_selection.souligne = True Then
                soulignerStripButton.Checked = True
            Else
                soulignerStripButton.Checked = False
            End If

            If oStyle_selection.barre = True Then
                barrerStripButton.Checked = True
            Else
                barrerStripButton.Checked = False
            End If

        Catch ex As Exception

        End Try

    End Sub

    'déclaration des procedures mise en forme paragraphe

    Sub annuler()
        Try
            titRichTxtCtrl.Undo()

        Catch ex As Exception

        End Try

    End Sub

    Sub retablir()
        Try
            titRichTxtCtrl.Redo()

        Catch ex As Exception

        End Try

    End Sub

    Sub couper()
        Try
            ' Cut runs only on a non-empty selection, so the clipboard is left alone when nothing
            ' is selected.
            If titRichTxtCtrl.SelectionLength > 0 Then
                titRichTxtCtrl.Cut()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Sub copier()
        Try

            titRichTxtCtrl.Copy()


        Catch ex As Exception

        End Try

    End Sub

    Sub coller()

        Try
            Dim iData As IDataObject = Clipboard.GetDataObject

            ' RTF is preferred so that formatting is kept. Plain text is the fallback. Any other
            ' clipboard format pastes nothing.
            If iData.GetDataPresent(DataFormats.Rtf) Then
                titRichTxtCtrl.SelectedRtf = iData.GetData(DataFormats.Rtf) 'coller
            ElseIf iData.GetDataPresent(DataFormats.Text) Then
                titRichTxtCtrl.SelectedText = iData.GetData(DataFormats.Text)
            End If

        Catch ex As Exception

        End Try

    End Sub

    Sub selectionner_tout()
        Try
            titRichTxtCtrl.SelectAll()
        Catch ex As Exception

        End Try


    End Sub

    Sub gras()
        Try
            recuperer_style_selection()

            ' Toggles bold from the state just read. Italic, underline and strike-out below follow
            ' the same read-flip-apply pattern.
            If oStyle_selection.gras = True Then
                oStyle_selection.gras = False
            Else
                oStyle_selection.gras = True
            End If

            recreer_style_selection()
            mettre_a_jour_barre_outil()

        Catch ex As Exception

        End Try

    End Sub

    Sub italic()
        Try
            recuperer_style_selection()

            If oStyle_selection.italic = True Then
                oStyle_selection.italic = False
            Else
                oStyle_selection.italic = True
            End If

            recreer_style_selection()
            mettre_a_jour_barre_outil()

        Catch ex As Exception

        End Try

    End Sub

    Sub souligner()
        Try
            recuperer_style_selection()

            If oStyle_selection.souligne = True Then
                oStyle_selection.souligne = False
            Else
                oStyle_selection.souligne = True
            End If

            recreer_style_selection()
            mettre_a_jour_barre_outil()

        Catch ex As Exception

        End Try
    End Sub

    Sub barrer()
        Try
            recuperer_style_selection()

            If oStyle_selection.barre = True Then
                oStyle_selection.barre = False
            Else
                oStyle_selection.barre = True
            End If

            recreer_style_selection()
            mettre_a_jour_barre_outil()

        Catch ex As Exception

        End Try

    End Sub

    Sub police()
        Try
            recuperer_style_selection()
            changer_police()
            recreer_style_selection()
            mettre_a_jour_barre_outil()

        Catch ex As Exception

        End Try

    End Sub

    Sub changer_police()
        Dim oFontDialog As New FontDialog
        Try
            With oFontDialog
                ' The dialog starts from its own default font and colour, not from the current
                ' selection.
                .Font = oFontDialog.Font
                .ShowColor = True
                .ShowApply = True
                .ShowEffects = True
                .ShowHelp = False
                .Color = oFontDialog.Color
                .AllowScriptChange = True
                .AllowSimulations = True
                .AllowVectorFonts = True
                .AllowVerticalFonts = False
                .FixedPitchOnly = False
                .FontMustExist = True
                ' The size the dialog accepts is limited to 8 to 48 points. The size combo offers
                ' up to 72.
                .MaxSize = 48
                .MinSize = 8
                Dim fontresult As DialogResult = .ShowDialog

                If (fontresult = DialogResult.OK) Then

                    oStyle_selection.police = .Font.FontFamily
                    oStyle_selection.gras = .Font.Bold
                    oStyle_selection.italic = .Font.Italic
                    oStyle_selection.souligne = .Font.Underline
                    oStyle_selection.barre = .Font.Strikeout
                    ' SizeInPoints is used so the stored size is in points, whatever unit the
                    ' chosen font uses.
                    oStyle_selection.taille = .Font.SizeInPoints
                    oStyle_selection.couleur = .Color

                End If

            End With

        Catch ex As Exception

            langue.message(ex.Message & Text, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    Sub couleur_texte()
        Try
            recuperer_style_selection()
            coloriser_texte()
            recreer_style_selection()
            mettre_a_jour_barre_outil()

        Catch ex As Exception

        End Try
    End Sub

    Sub coloriser_texte()
        Dim oColorDialog As New ColorDialog

        ' Static means the custom colour list lives as long as this form instance and is kept
        ' between dialog openings. Text colour and background colour keep separate lists. RGB
        ' gives the 0x00BBGGRR integers that ColorDialog expects.
        Static CustomColor() As Integer = {
                                             RGB(255, 0, 0),
                                             RGB(0, 255, 0),
                                             RGB(0, 0, 255)
                                          }

        Try
            With oColorDialog
                .Color = oColorDialog.Color
                .CustomColors = CustomColor
                .AllowFullOpen = True
                .AnyColor = True
                .FullOpen = True
                .SolidColorOnly = True
                .ShowHelp = False
                Dim dlgResult As DialogResult = .ShowDialog()

                If (dlgResult = DialogResult.OK) Then

                    oStyle_selection.couleur = .Color
                    CustomColor = .CustomColors

                End If

                ' Reset runs whether the dialog was accepted or cancelled. The chosen colour has
                ' already been copied by then.
                oColorDialog.Reset()

            End With

        Catch ex As Exception

            langue.message(ex.Message & Text, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    Sub couleur_arriereplan_texte()
        Try
            recuperer_style_selection()
            coloriser_fond()
            recreer_style_selection()
            mettre_a_jour_barre_outil()

        Catch ex As Exception

        End Try
    End Sub

    Sub coloriser_fond()
        Dim oColorDialog As New ColorDialog

        Static CustomColor() As Integer = {
                                             RGB(255, 0, 0),
                                             RGB(0, 255, 0),
                                             RGB(0, 0, 255)
                                          }

        Try
            With oColorDialog
                .Color = oColorDialog.Color
                .CustomColors = CustomColor
                .AllowFullOpen = True
                .AnyColor = True
                .FullOpen = True
                .SolidColorOnly = True
                .ShowHelp = False
                Dim dlgResult As DialogResult = .ShowDialog()

                If (dlgResult = DialogResult.OK) Then

                    oStyle_selection.couleur_fond = .Color
                    CustomColor = .CustomColors

                End If

                oColorDialog.Reset()

            End With

        Catch ex As Exception

            langue.message(ex.Message & Text, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    Sub indenter()
        Try
            ' Each step indents by 30 pixels.
            titRichTxtCtrl.SelectionIndent += 30

        Catch ex As Exception

        End Try

    End Sub

    Sub deindenter()
        Try
            ' An indent of 0 is left as it is, so this button never takes the indent below zero
            ' from 0.
            If titRichTxtCtrl.SelectionIndent = 0 Then
                Exit Sub
            Else
                titRichTxtCtrl.SelectionIndent -= 30
            End If

        Catch ex As Exception

        End Try

    End Sub

    Sub aligner_gauche()
        Try

            titRichTxtCtrl.SelectionAlignment = HorizontalAlignment.Left

        Catch ex As Exception

        End Try
    End Sub

    Sub aligner_centre()
        Try
            titRichTxtCtrl.SelectionAlignment = HorizontalAlignment.Center

        Catch ex As Exception

        End Try
    End Sub

    Sub aligner_droite()
        Try
            titRichTxtCtrl.SelectionAlignment = HorizontalAlignment.Right

        Catch ex As Exception

        End Try
    End Sub

    Sub mettre_puces()

        Try
            If pucesStripButton.Checked Then
                titRichTxtCtrl.SelectionBullet = False
                pucesStripButton.Checked = False
            Else
                titRichTxtCtrl.SelectionBullet = True
                pucesStripButton.Checked = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    Sub apercu_avant_impression()
        Dim oPrintPreviewDlg As New PrintPreviewDialog()

        oPrintPreviewDlg.WindowState = FormWindowState.Maximized
        oPrintPreviewDlg.Document = PrintDocument1
        'afficher l’aperçu avant impression :
        oPrintPreviewDlg.ShowDialog()

    End Sub

    Sub imprimer()
        Dim oPrintDialog As PrintDialog = PrintDialog1
        ' Printing uses the control's own PrintDocument and SelPrint. PrintDocument1 and its
        ' PrintPage handler, which drive the preview, are not involved.
        oPrintDialog.Document = titRichTxtCtrl.PrintDocument
        If (oPrintDialog.ShowDialog() = DialogResult.OK) Then
            titRichTxtCtrl.SelPrint()
        End If

    End Sub

    '--- FONCTIONS ET PROCEDURES UTILISEES POUR L'APERCU AVANT IMPRIMER

    Function FormatRange(ByVal measureOnly As Boolean, ByVal e As PrintPageEventArgs, ByVal charFrom As Integer, ByVal charTo As Integer) As Integer
        '---Derrière cette fonction se cachent beaucoup de manipulations 
        '---non comprises par le FrameWork .NET.
        '---Pour mettre en forme la zone d'aperçu correctement et imprimer
        '---les pages voulues.
        '---

        '--On définit la portion à imprimer :
        '---(ici de charFrom à charTo qui représentent les limites
        '---des caractères courants à placer sur chaque page)
        Dim rtfrange As STRUCT_CHAR_RANGE
        ' Renders or measures the characters from charFrom up to charTo onto the page in e. The
        ' return value is the index of the first character that did not fit, and it becomes the
        ' start of the next page.
        rtfrange.cpMin = charFrom
        rtfrange.cpMax = charTo

        ' --Ici on entre directement un rectangle converti en TWIPS qui est
        ' --déterminé par la marge, c'est la zone imprimable.
        ' --Combiné avec la page, ça donne :
        ' --___________________________________________
        ' --	   Rectangle 							|
        ' --___________________________________________|
        ' -- Note tout ceci étant défini vers la zone
        ' --	   Page									|
        ' --											|
        ' --											|
        ' --											|
        ' --											|
        ' --											|
        ' --											|
        ' --											|
        ' --											|
        ' --											|
        ' --___________									|
        ' --___________________________________________|

        Dim rect As STRUCT_RECT
        ' Margin and page bounds come in hundredths of an inch. EM_FORMATRANGE expects twips.
        rect.top = HundredthInchToTwips(e.MarginBounds.Top)
        rect.bottom = HundredthInchToTwips(e.MarginBounds.Bottom)
        rect.left = HundredthInchToTwips(e.MarginBounds.Left)
        rect.right = HundredthInchToTwips(e.MarginBounds.Right)

        ' --Idem pour la page...
        Dim rectPage As STRUCT_RECT
        rectPage.top = HundredthInchToTwips(e.PageBounds.Top)
        rectPage.bottom = HundredthInchToTwips(e.PageBounds.Bottom)
        rectPage.left = HundredthInchToTwips(e.PageBounds.Left)
        rectPage.right = HundredthInchToTwips(e.PageBounds.Right)

        ' While the HDC is held, e.Graphics must not be used for drawing. It is released before
        ' the method returns and before PrintPage draws the page number.
        Dim res As Integer
        'on obtient le HDC associé au Graphics de e.
        Dim hdc As IntPtr = e.Graphics.GetHdc
        ' cette structure sera le paramètre lParam du
        ' message SendMessage, elle doit être allouée
        ' dans la mémoire non managée car le composant
        ' RichEdit va la "locker" (ie. appeller LockUnhandleMemory)
        ' et ainsi empêcher le ramassemage de miettes:
        Dim fmtRng As STRUCT_FORMAT_RANGE
        fmtRng.chrg = rtfrange  ' indique la portion de texte
        fmtRng.hdc = hdc        ' HDC  utilisé pour calculer
        fmtRng.hdcTarget = hdc  ' ici, target est la même que hdc
        fmtRng.rc = rect        ' spécifiei la zone d'impression
        fmtRng.rcPage = rectPage ' indique la zone de la page 
        Dim render As Integer
        ' Si la valeur de retour gérée par le message EM_FORMATRANGE est 1, ça indique de faire le rendu (render) dans le presse papier pour afficher l'aperçu (preview) sinon la valeur est 0 pour calculer la portion de texte dans la zone désignée.
        If measureOnly Then
            ' wParam 0 only measures what fits. Any non-zero value renders into the device
            ' context.
            render = 0
        Else
            render = 1
        End If
        ' Allouer une structure de type STRUCT_FORMAT_RANGE
        ' mémoire non managée:
        Dim lParam As IntPtr = Runtime.InteropServices.Marshal.AllocCoTaskMem(Runtime.InteropServices.Marshal.SizeOf(fmtRng))
        ' Copier la structure en mémoire non managée :
        Runtime.InteropServices.Marshal.StructureToPtr(fmtRng, lParam, False)
        ' SendMessage is synchronous, so the unmanaged copy can be freed right after it returns.
        res = SendMessage(titRichTxtCtrl.Handle, EM_FORMATRANGE, render, lParam)

        ' libérer le rectangle alloué:
        Runtime.InteropServices.Marshal.FreeCoTaskMem(lParam)

        e.Graphics.ReleaseHdc(hdc)

        ' Retourner la prochaine sélection de caractère 
        Return res

    End Function

    'Procédure pour convertir un centième d'un pouce (HundredthInch) en TWIPS (Télétype Word = 1/20 de point d'imprimerie):
    Private Function HundredthInchToTwips(ByVal n As Integer) As Integer
        ' One inch is 1440 twips, so one hundredth is 14.4. For example, a 100 margin (1 inch)
        ' gives 1440, and 25 gives 360.
        Return Convert.ToInt32(n * 14.4)
    End Function

    Sub FormatRangeDone()
        '-- Libérer de la mémoire en mettant le paramètre lParam à 0, efface
        '-- l'info mise en cache par le RTB à partir du dernier appel du message EM_FORMATRANGE
        Dim lParam As IntPtr = New IntPtr(0)
        ' A null lParam tells the control to drop the formatting data it cached during the
        ' EM_FORMATRANGE calls.
        SendMessage(titRichTxtCtrl.Handle, EM_FORMATRANGE, 0, lParam)

    End Sub


    '--Déclaration de la fonction SetSelectionFont permettant de définir la police de la sélection courante(Selstart + sellength)--
    ' Il est une autre façon de définir la police, la fonction suivante retourne TRUE si la sélection a pu être changée
    ' soncourte (bornée par 31)
    Function SetSelectionFont(ByVal face As String) As Boolean
        ' mettre le type structure à 0

        '-- cette structure est utilisée pour donner le nouveau 
        '-- format de la sélection par le message
        Dim cf As STRUCT_CHAR_FORMAT
        cf = New STRUCT_CHAR_FORMAT()
        ' cbSize must reflect the marshalled size, which includes the 32-character inline face
        ' name.
        cf.cbSize = Runtime.InteropServices.Marshal.SizeOf(cf)
        cf.dwMask = CFM_FACE
        cf.szFaceName = New [Char](32) {}
        ' At most 31 characters are copied, so the last slot of the 32-character field stays null
        ' as a terminator. For example, a 40-character name keeps only its first 31.
        face.CopyTo(0, cf.szFaceName, 0, Math.Min(31, face.Length))

        ' devra allouer une structure de type
        ' CHARFORMAT2 dans la mémoire non managée
        ' puisque c'est cette classe que RichTextBox gère
        ' rappelez-vous de Marshal.AllocCoTaskMem qui 
        ' devra locker ce pointeur:
        Dim lParam As IntPtr = Runtime.InteropServices.Marshal.AllocCoTaskMem(Runtime.InteropServices.Marshal.SizeOf(cf))

        ' la route à suivre... ayant allouer de la mémoire pour 
        ' notre structure et devant la livrer d'un pas sûr dans la
        ' mémoire non managée, une autre chose à faire et de copier
        ' le contenu de àtitRichTxtCtrl(.Text) car le RichTextBox 
        ' ne peut comprendre ce que le CLR fait avec lui.
        ' C'est ici que Marshal dévoile son extraordinaire pouvoir
        ' magique.
        Runtime.InteropServices.Marshal.StructureToPtr(cf, lParam, False)

        ' tout envoyer au TextBox, ion...
        ' la valeur de retour indique si l'opératioin a réussi.
        If SendMessage(titRichTxtCtrl.Handle, EM_SETCHARFORMAT, SCF_SELECTION, lParam) = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    '--Déclaration de la fonction SetSelectionSize permettant de définir la taille de la sélection courante(Selstart + sellength)--

    Function SetSelectionSize(ByVal size As Integer) As Boolean
        '-- le type STRUCT_CHAR_FORMAT est une structure mais pas n'importe comment car elle devra être "livrée" entre les mains de
        '-- RichTextBox et de nulles parts ailleurs dans la mémoire.  Il n'est alors pas assez de définir une classe aussi simple,
        '-- on doit définir la façon dont sera arrangée cette dernière ... le CharFormatTextY1 et 2 peuvent/ou pas être admis 
        '-- dépendament à qui vous confiez la variable
        '-- le grand patron du RichTextBox, c'est à dire Marshal, vous permet d'ordonner (Layout) les choses comme bon vous semble.
        '-- pour cela, il feuilletera dans ces pages les bons paramètres à fournir dans la manière dont il s'attend à recevoir cette
        '-- structure pour poster un message au composant.

        'partie envoi msg via SendMessage
        '################################

        ' mettre la structure à 0

        ' cette structure est utilisée pour donner le nouveau 
        ' format de la sélection par le message
        Dim cf As STRUCT_CHAR_FORMAT
        cf = New STRUCT_CHAR_FORMAT()

        cf.cbSize = Runtime.InteropServices.Marshal.SizeOf(cf)
        cf.dwMask = CFM_SIZE 'indiquer que l'on souhaite modifier la taille de la police
        ' yHeight is in twips, 20 per point. For example, size 12 gives 240.
        cf.yHeight = (size * 20)

        Dim lParam As IntPtr = Runtime.InteropServices.Marshal.AllocCoTaskMem(Runtime.InteropServices.Marshal.SizeOf(cf))
        Runtime.InteropServices.Marshal.StructureToPtr(cf, lParam, False)

        If SendMessage(titRichTxtCtrl.Handle, EM_SETCHARFORMAT, SCF_SELECTION, lParam) = 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    '--Déclaration de la fonction SetSelectionBold permettant de définir que la sélection courante(Selstart + sellength) est en caractère gras--
    Function SetSelectionBold(ByVal bold As Boolean) As Boolean
        If bold Then
            ' The mask says which attribute to touch, and the effect gives its value. A zero
            ' effect with the mask set clears the attribute without touching the others.
            Return SetSelectionStyle(CFM_BOLD, CFE_BOLD)
        Else
            Return SetSelectionStyle(CFM_BOLD, 0)
        End If
    End Function

    '--Déclaration de la fonction SetSelectionItalic permettant de définir que la sélection courante(Selstart + sellength) est en caractère italique--
    Function SetSelectionItalic(ByVal italic As Boolean) As Boolean
        If italic Then
            Return SetSelectionStyle(CFM_ITALIC, CFE_ITALIC)
        Else
            Return SetSelectionStyle(CFM_ITALIC, 0)
        End If

    End Function

    '--Déclaration de la fonction SetSelectionUnderlined permettant de définir que la sélection courante(Selstart + sellength) est en caractère soulignée--
    Function SetSelectionUnderlined(ByVal underlined As Boolean) As Boolean
        If underlined Then
            Return SetSelectionStyle(CFM_UNDERLINE, CFE_UNDERLINE)
        Else
            Return SetSelectionStyle(CFM_UNDERLINE, 0)
        End If
    End Function

    '-- partie paramétrisation exemplifiée --'

    Private Function SetSelectionStyle(ByVal mask As Integer, ByVal effect As Integer) As Boolean
        ' pour definir une de ces propriétés du texte sélectionné, nous devons envoyer un message au composant RTB avec
        ' les propriétés d'une structure structure Win32_CharFormat2 "Character Format Structure".
        ' le premier membre de cette structure, dwmask indique quelle propriété/ou propriétés doivent être changées.
        ' Le second membre dwEffects indique les nouvelles valeurs des propriétés devant être changées.  Rappelez-vous
        ' qu'un utilisateur peut sélectionner du texte dont il changera même les propriétés devant être unformément
        ' homogènes ...  un simple texte peut-être tant en gras qu'italique (bold, italic), ici on peut vouloir changer
        ' tant l'un des attributs que l'autre ou les deux simultanément, pour joindre le tout ensemble il serait idiot de
        ' de forcer une valeur pour ces deux propriétés pour ensuite avoir à gérer l'état de RichTextBox dans lequel notre
        ' programme ne prendra pas en charge de changes les deux à la fois ... (comme par exemple un clic sur le "B"
        ' "bold-gras" suivis par un clic sur le "I" "character Italique) .....
        ' donc, en d'autres mots la sélection de caractères formant la surface de texte pourrait par exemple vouloir 
        ' détenir une simple propriété changée, et soumise à tout moment à un état où plusieurs propriétés peu(ven)t 
        ' être changée(s) et à un autre moment où aucune transformation n'a été envisagée.
        ' une mécanique ciselée permet de dire à la fonction RichTextBox quelle(s) propriété(s) il sera pertinent(e)
        ' ou non de tenir compte.  

        ' à titre de rappel:
        ' faire: logical "ou" pour avoir combiner une seconde valeur à la première
        ' faire: logical "and" pour retirer un groupe de valeurs d'un autre
        ' faire: logical "not" dont dans ce contexte c'est simplement ajouter l'enlevé de bit à tous les autres bits
        Dim cf As STRUCT_CHAR_FORMAT
        ' dwMask limits the change to the attributes named in the mask. Everything else in the
        ' selection keeps its current formatting.
        cf = New STRUCT_CHAR_FORMAT()
        ' cbSize doit être une valeur signée 32 bit qui représente "byte count" est la
        ' "taille" en bytes de la structure, afin de ne pas supposer qu'une nouvelle et unique
        ' Format de Caractère ne nous soit donné avec une nouvelle famille de propriété
        ' que l'on souhaite à cet effet que cette structure (cbSize) devienne rapidement une structure CharFormat3 quelconque ...
        ' la version généralssimme de cette structure paramètre cette dernière depuis la provenance de la structure du messager
        ' héhé !
        ' Heureusement Structure.SizeOf() répond à ce style de "requêtage".
        cf.cbSize = Runtime.InteropServices.Marshal.SizeOf(cf)
        ' notre structure cf doit indiquer que la propriété CFM_BOLD doivent établir que la sélection en cours 
        ' se voit appliquer ou enlever le style "bold"
        ' Cela représente une de ces 11 valeurs mask/effect qui peuvent être passées comme membre de la structure
        ' dwMask et dwEffects
        ' String être affecté dans notre structure un pointeur sur la propriété (mask) est requis avant de passer
        ' la structure à la classe RichTextBox.
        ' Bien sûr la propriété dwMask est un entier 32 bits sans signe, ici, au pire dirons-nous que la propriétés
        ' plutôt que d'être un simple enregistrement est un Array.
        cf.dwMask = CUInt(mask)

        cf.dwEffects = CUInt(effect)
        ' Nous avons maintenant bien en main une Structure qui salue la propriété bold:
        ' indique que la "bold" se voit supprimer la propriété.
        Dim lParam As IntPtr = Runtime.InteropServices.Marshal.AllocCoTaskMem(Runtime.InteropServices.Marshal.SizeOf(cf))
        Runtime.InteropServices.Marshal.StructureToPtr(cf, lParam, False)
        '-- on poste le message en appellant SendMessage ou encore en appellation PostMessage Win32
        '-- Rappelez-vous de cela, WPARAM devrait être zéro et je cite:
        '--   "La valeur de wParam dépend de la valeur de lParam. La plupart des messages définissent wParam à 0"
        '--Alors ici nous le ferons  Je cite Petzold:  Format of Char and Paragraph
        '--structures; so the wParam argument of SendMessage should be 0 (SCF_SELECTION)."
        '-- Il fait référence ici au classique et toujours ineditable "Programming Windows" p.733.
        If SendMessage(Me.Handle, EM_SETCHARFORMAT, SCF_SELECTION, lParam) = 0 Then
            Return True
        Else
            Return False
        End If


    End Function

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim oFont As New Font("Microsoft Sans Serif", 10)
        Dim printWidth, printHeight As Integer
        Dim oPen As Pen
        oPen = New Pen(Color.Blue, 2)
        With PrintDocument1.DefaultPageSettings
            ' Only the bottom margin is left out of printHeight. The values are in hundredths of
            ' an inch. With Letter paper (850 x 1100) and the default 100 margins, printWidth is
            ' 650 and printHeight is 1000.
            printWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            printHeight = .PaperSize.Height - .Margins.Top
        End With


        ' le FormatRange de la CharFrom
        ' au charTo, la valeur retournée indique le dernier caractère 
        ' stocké en mémoire du RichTextBox, il est utilisé comme le 1er caractère de la page
        '  le m_nFirstCharOnPage doit être déclaré au niveau du formulaire
        m_nFirstCharOnPage = FormatRange(False, e, m_nFirstCharOnPage, titRichTxtCtrl.Text.Length)
        ' With those figures, the page number is drawn at (740, 1050), below the bottom margin.
        e.Graphics.DrawString("page: " & ipage, oFont, Brushes.Black, printWidth + 90, printHeight + 50)

        'si il reste des caractères à imprimer, on rajoute une nouvelle page
        If m_nFirstCharOnPage < titRichTxtCtrl.Text.Length Then
            ' Pages continue while the next start index is short of the text length.
            ipage += 1
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' After the last page the next preview or print starts again at page 1.
            m_nFirstCharOnPage = 0
            ipage = 1
        End If

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        ' A Word instance is started on every click, even when the text is empty. It is kept
        ' invisible.
        Dim appwd As Word.Application = New Word.ApplicationClass()

        If titRichTxtCtrl.Text <> "" Then


            appwd.Visible = False

            Dim doc As Word.Document
            doc = appwd.Documents.Add(Visible:=True)

            ' Only the plain text goes to Word, so writing the result back drops all formatting in
            ' the editor.
            doc.Words.First.InsertBefore(titRichTxtCtrl.Text)

            Dim errors As Word.ProofreadingErrors = doc.SpellingErrors

            doc.CheckSpelling()


            ' The upper bound is Count - 1 so that the final paragraph mark Word ends every
            ' document with is not copied back.
            titRichTxtCtrl.Text = doc.Range(0, doc.Characters.Count - 1).Text

        End If


        ' Word is quit without saving, so the temporary document leaves no file behind.
        appwd.Quit(False, Type.Missing, Type.Missing)

    End Sub

    Private Sub CollerLesRésultatsDesQuestionnairesÀPartirDuLoginEnLigneToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CollerLesRésultatsDesQuestionnairesÀPartirDuLoginEnLigneToolStripMenuItem.Click


        ' InputBox returns an empty string on Cancel. It is trimmed and still used for the fetch.
        Dim idClient As String = InputBox("Saisir le login de l'utilisateur", "Scoring", "")
        'supprimer les espaces
        idClient = Trim(idClient)

        ' The scores are fetched first, then loaded; cotations.cotation is read only after
        ' LoadDataSetXMLDataSample.Main has run.
        GetXML.Scores(idClient)
        LoadDataSetXMLDataSample.Main()


        ' The header sets Verdana at \fs18, which is in half-points, so 9 pt. cotations.cotation
        ' is inserted raw, so it must already be valid RTF body text.
        Dim cotationsrtf As String = "{\rtf1\ansi\ansicpg1252\deff0\deflang1036{\fonttbl{\f0\fswiss\fprq2\fcharset0 Verdana;}{\f1\fswiss\fcharset0 Arial;}}{\colortbl ;\red255\green0\blue0;}{\*\generator Msftedit 5.41.15.1515;}\viewkind4\uc1\pard\f0\fs18 "
        ' Characters beyond ASCII go as \uN? (the report is written raw; Mono's RTF reader reads no raw accents).
        cotationsrtf = cotationsrtf & String.Concat(cotations.cotation.Select(Function(ch) If(AscW(ch) > 127, "\u" & AscW(ch) & "?", ch.ToString))) & "}"

        ' Pasting goes through the system clipboard, so the user's clipboard content is replaced.
        Clipboard.SetData(DataFormats.Rtf, cotationsrtf)
        titRichTxtCtrl.Paste()

    End Sub

    Private Sub PasteScoring()

        GetXML.Scores(id_client)

        Console.WriteLine("Id Client pour le questionnaire : " & id_client)
        Console.WriteLine("Appelant : " & appelant.ToString)
        Console.WriteLine("id Appelant : " & idAppelant.ToString)

        LoadDataSetXMLDataSample.Main()
        ' No result for this login (or none that is scored): nothing is pasted.
        If cotations.cotation = "" Then
            langue.message(langue.label(504), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Same RTF header as the manual login path. This path uses id_client, which must be set
        ' before the editor is used.
        Dim cotationsrtf As String = "{\rtf1\ansi\ansicpg1252\deff0\deflang1036{\fonttbl{\f0\fswiss\fprq2\fcharset0 Verdana;}{\f1\fswiss\fcharset0 Arial;}}{\colortbl ;\red255\green0\blue0;}{\*\generator Msftedit 5.41.15.1515;}\viewkind4\uc1\pard\f0\fs18 "
        ' The current day, month and year are inserted without zero-padding, as day/month/year.
        cotationsrtf = cotationsrtf & "\b Date de passation : \b0 " & DateTime.Now.Day & "/" & DateTime.Now.Month & "/" & DateTime.Now.Year & "\par\par "
        ' Characters beyond ASCII go as \uN? (the report is written raw; Mono's RTF reader reads no raw accents).
        cotationsrtf = cotationsrtf & String.Concat(cotations.cotation.Select(Function(ch) If(AscW(ch) > 127, "\u" & AscW(ch) & "?", ch.ToString))) & "}"

        Clipboard.SetData(DataFormats.Rtf, cotationsrtf)
        titRichTxtCtrl.Paste()


    End Sub

    Private Sub toolStipScoring_Click(sender As System.Object, e As System.EventArgs) Handles toolStipScoring.Click
        PasteScoring()
    End Sub

    Private Sub CollerLesRésultatsDesQuestionnairesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CollerLesRésultatsDesQuestionnairesToolStripMenuItem.Click
        PasteScoring()
    End Sub


    Private Sub Preset1ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Preset1ToolStripMenuItem.Click
        ' Each preset pastes its stored RTF through the clipboard, replacing what the user had
        ' copied. The stored text must be valid RTF for the paste to take the formatted path.
        Dim rtf As String = GetCommentaire_settings("preset1")
        Clipboard.SetData(DataFormats.Rtf, rtf)
        titRichTxtCtrl.Paste()
    End Sub

    Private Sub Preset2ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Preset2ToolStripMenuItem.Click
        Dim rtf As String = GetCommentaire_settings("preset2")
        Clipboard.SetData(DataFormats.Rtf, rtf)
        titRichTxtCtrl.Paste()
    End Sub

    Private Sub Preset3ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Preset3ToolStripMenuItem.Click
        Dim rtf As String = GetCommentaire_settings("preset3")
        Clipboard.SetData(DataFormats.Rtf, rtf)
        titRichTxtCtrl.Paste()
    End Sub

    Private Sub Preset4ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Preset4ToolStripMenuItem.Click
        Dim rtf As String = GetCommentaire_settings("preset4")
        Clipboard.SetData(DataFormats.Rtf, rtf)
        titRichTxtCtrl.Paste()
    End Sub

    Private Sub Preset5ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Preset5ToolStripMenuItem.Click
        Dim rtf As String = GetCommentaire_settings("preset5")
        Clipboard.SetData(DataFormats.Rtf, rtf)
        titRichTxtCtrl.Paste()
    End Sub

    Private Sub Preset6ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Preset6ToolStripMenuItem.Click
        Dim rtf As String = GetCommentaire_settings("preset6")
        Clipboard.SetData(DataFormats.Rtf, rtf)
        titRichTxtCtrl.Paste()
    End Sub

    Private Sub Preset7ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Preset7ToolStripMenuItem.Click
        Dim rtf As String = GetCommentaire_settings("preset7")
        Clipboard.SetData(DataFormats.Rtf, rtf)
        titRichTxtCtrl.Paste()
    End Sub

    Private Sub Preset8ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Preset8ToolStripMenuItem.Click
        Dim rtf As String = GetCommentaire_settings("preset8")
        Clipboard.SetData(DataFormats.Rtf, rtf)
        titRichTxtCtrl.Paste()
    End Sub

    Private Sub Preset9ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Preset9ToolStripMenuItem.Click
        Dim rtf As String = GetCommentaire_settings("preset9")
        Clipboard.SetData(DataFormats.Rtf, rtf)
        titRichTxtCtrl.Paste()
    End Sub

    Private Sub Preset10ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Preset10ToolStripMenuItem.Click
        Dim rtf As String = GetCommentaire_settings("preset10")
        Clipboard.SetData(DataFormats.Rtf, rtf)
        titRichTxtCtrl.Paste()
    End Sub

    Private Sub PersonnaliserToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PersonnaliserToolStripMenuItem.Click
        ' Shown modal, so LoadPreset reads the settings as that window left them.
        preset.ShowDialog()
        LoadPreset()
    End Sub

    Private Sub tit_editeur_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' StartPosition is Manual, so the stored position is only restored if the code that opens
        ' the form applies it.
        My.Settings.FormX = Me.Location.X
        My.Settings.FormY = Me.Location.Y
        My.Settings.FormH = Me.Height
        My.Settings.FormW = Me.Width
        Console.WriteLine(Me.StartPosition.ToString)
    End Sub
End Class
