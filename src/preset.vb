''' <summary>
''' A form for editing ten stored text templates, each kept in the settings store under a key as a
''' title (read with GetValue_settings) and a body (read with GetCommentaire_settings) that is RTF
''' or plain text. Loading seeds empty keys, fills the combo in the same order as the key array and
''' selects an entry, whose handler shows its title and body. Saving writes the title box and the
''' editor's RTF back under the selected key and rebuilds the list. The formatting region shares one
''' Style_selection object: each action copies the selection's font and colors into it, changes one
''' property, builds a new Font from it for the selection, then syncs the toolbar from it.
''' </summary>
Public Class preset

    Private Sub preset_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Shown on every close, whether or not anything was saved.
        MsgBox("Pour que les changements soient pris en compte vous devez fermer puis rouvrir votre fichier.", MsgBoxStyle.Information, "Utilisation des presets")
    End Sub

    Private Sub preset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both helpers must exist before initialiser_a_partir_options, because selecting a font or
        ' size there raises the combo handlers, which read and write oStyle_selection.
        oStyle_selection = New Style_selection
        oOccurence_recherche = New occurence_recherche

        initialiser_a_partir_options()

        ' CreatePreset runs first so LoadPreset lists seeded titles rather than empty ones;
        ' selecting index 1 ("preset2") raises SelectedIndexChanged, which fills the title box and
        ' editor.
        CreatePreset()
        LoadPreset()
        ComboBoxPreset.SelectedIndex = 1
    End Sub

    Private Sub ButtonRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRestore.Click
        ' LoadDefaultPreset overwrites only preset1, preset2, preset6, preset7, preset8 and
        ' preset9; the other four keys keep whatever they hold.
        If (MsgBox("Etes vous sûr de vouloir restaurer les presets par défauts (cela risque d'effacer vos propres presets) ?", MsgBoxStyle.OkCancel, "Restaure les presets par défauts") = MsgBoxResult.Ok) Then LoadDefaultPreset()
    End Sub

    ''' <summary>
    ''' Combo index i always maps to Preset(i), because LoadPreset adds one item per key in this
    ''' order; indices 0 to 4 are listed as file presets, 5 to 9 as session-note presets.
    ''' </summary>
    Public Shared Preset As String() = {"preset1", "preset2", "preset3", "preset4", "preset5", "preset6", "preset7", "preset8", "preset9", "preset10"}


    ''' <summary>
    ''' Seeds only keys whose title and content are both empty, so existing presets are never
    ''' overwritten. Index 2 gives key "preset3" the title "nom du preset #2" and content "2".
    ''' </summary>
    Private Sub CreatePreset()
        For i = 0 To UBound(Preset)
            If settings.GetValue_settings(Preset(i)) = "" AndAlso settings.GetCommentaire_settings(Preset(i)) = "" Then
                settings.SetValue_settings(Preset(i), "nom du preset #" & i.ToString(), i.ToString())
            Else
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each body is an RTF document of underlined bold headings, each followed by a placeholder
    ''' line, stored with a fixed title; LoadPreset at the end makes the new titles visible in the
    ''' combo.
    ''' </summary>
    Private Sub LoadDefaultPreset()
        Dim a As String = Nothing
        a = "{\rtf1\ansi\ansicpg1252\deff0\deflang1036{\fonttbl{\f0\fnil\fcharset0 Verdana;}{\f1\fnil\fcharset0 Verdana;}}{\*\generator Msftedit 5.41.21.2510;}\viewkind4\uc1\pard\sa200\sl276\slmult1\lang12\ul\b\f0\fs20 Histoire familiale\ulnone\b0\line texte ici\par\ul\b Histoire personnelle\ulnone\b0\line texte ici\par\ul\b Histoire de la plainte \ulnone\b0\line texte ici\par\ul\b Impressions\ulnone\b0\line texte ici\par\ul\b Demande\ulnone\b0\line texte ici\f1\fs22\par\par\par}"
        settings.SetValue_settings("preset1", "Preset Anamnèse", a)

        a = "{\rtf1\ansi\ansicpg1252\deff0\deflang1036{\fonttbl{\f0\fnil\fcharset0 Verdana;}{\f1\fnil\fcharset0 Calibri;}}{\*\generator Msftedit 5.41.21.2510;}\viewkind4\uc1\pard\sa200\sl276\slmult1\lang12\ul\b\f0\fs20 S\'e9miologie \ulnone\b0\line texte ici\par\ul\b Impressions\ulnone\b0\line texte ici\par\ul\b Diagnostic :\ulnone\b0  texte ici\line\ul\b\line\pard\sa200\sl276\slmult1\qc\ulnone\b0 * * * \ul\b\par\pard\sa200\sl276\slmult1 Analyse synchronique (suivant mod\'e8le th\'e9orique)\ulnone\b0  :\par\ul\b El\'e9ments pour la prise en charge\ulnone\b0  :\par\par\par\par\f1\fs22\par\par\par}"
        settings.SetValue_settings("preset2", "Preset Analyse synchronique", a)

        a = "{\rtf1\ansi\ansicpg1252\deff0\deflang1036{\fonttbl{\f0\fnil\fprq1\fcharset0 Arial;}{\f1\fnil\fcharset0 Calibri;}}\viewkind4\uc1\pard\sa200\sl276\slmult1\ul\f0\fs20 Revues des t\'e2ches assign\'e9es :\ulnone\line ici\par\ul Exercices en s\'e9ances :\ulnone\line ici\par\ul A faire entre les s\'e9ances :\ulnone\line ici\par\b Notes :\b0\line ici\lang12\f1\fs22\par}"
        settings.SetValue_settings("preset6", "Structure entretien TCC", a)

        a = "{\rtf1\ansi\ansicpg1252\deff0\deflang1036{\fonttbl{\f0\fnil\fprq1\fcharset0 Arial;}{\f1\fnil\fcharset0 Calibri;}}{\*\generator Msftedit 5.41.15.1515;}\viewkind4\uc1\pard\sa200\sl276\slmult1\qc\b\f0\fs22 Grille d'analyse fonctionnelle type SECCA\ul\b0\fs20\par\pard\sa200\sl276\slmult1 Anticipation :\ulnone\line ici\line\ul\line Situation :\ulnone\line ici\line\ul Emotion :\ulnone\line ici\line\ul Comportement\ulnone  :\line ici\line\ul Cognition / Croyance personnelle\ulnone  : \line ici\line\ul Cognition / Pens\'e9es automatiques\ulnone  :\line ici\line\ul\line Cons\'e9quence sur l'entourage\ulnone  :\line ici\line\ul Imagerie\ulnone  : \line ici\par\b\line Notes :\b0\line ici\lang12\f1\fs22\par}"
        settings.SetValue_settings("preset7", "Grille SECCA", a)

        a = "{\rtf1\ansi\ansicpg1252\deff0\deflang1036{\fonttbl{\f0\fnil\fprq1\fcharset0 Arial;}{\f1\fnil\fcharset0 Calibri;}}{\*\generator Msftedit 5.41.15.1515;}\viewkind4\uc1\pard\sa200\sl276\slmult1\qc\b\f0\fs22 Grille d'analyse fonctionnelle type SORC\ul\b0\fs20\par\pard\sa200\sl276\slmult1 Situation / Stimulus :\ulnone\line ici\line\line\ul Organisme (\'e9motion, cognition, sensation) :\ulnone\line ici\line\line\ul R\'e9ponse / Action \ulnone  :\line ici\line\line\ul Cons\'e9quence(s)\ulnone  : \line ici\par\b Notes :\b0\line ici\lang12\f1\fs22\par}"
        settings.SetValue_settings("preset8", "Grille SORC", a)

        a = "{\rtf1\ansi\ansicpg1252\deff0\deflang1036{\fonttbl{\f0\fswiss\fcharset0 Arial;}}{\*\generator Msftedit 5.41.15.1515;}\viewkind4\uc1\pard\ul\b\f0\fs20 Colonnes de Beck\ulnone\b0\line\b Situation\b0  : ici\line\b Emotion\b0  : ici\par\b Pens\'e9es\b0  : ici\line\b Comportement\b0  : ici\par\par\ul\i Notes\ulnone\i0  : ici\par}"
        settings.SetValue_settings("preset9", "SEP", a)
        LoadPreset()
    End Sub

    ''' <summary>
    ''' Called again after every save and restore, so the list is cleared first to avoid duplicate
    ''' entries.
    ''' </summary>
    Private Sub LoadPreset()
        ComboBoxPreset.Items.Clear()

        For i = 0 To UBound(Preset)

            ' Example: i = 5 is key "preset6", labelled as a session-note preset; i = 4 is
            ' "preset5", labelled as a file preset.
            If i < 5 Then
                ComboBoxPreset.Items.Add(("[Preset dossier] : " & settings.GetValue_settings(Preset(i))))
            Else
                ComboBoxPreset.Items.Add(("[Preset Notes de séance] : " & settings.GetValue_settings(Preset(i))))
            End If

        Next
    End Sub

    Private Sub ComboBoxPreset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxPreset.SelectedIndexChanged
        Dim Temp As String = Nothing
        ' The body is read for the key at the same index as the selected combo entry.
        Temp = settings.GetCommentaire_settings(Preset(ComboBoxPreset.SelectedIndex))
        ' Only a body starting with "{" is loaded as RTF; a seeded body such as "2" is shown as
        ' plain text.
        If Temp(0) = "{" Then
            Me.txtObservations.Rtf = Temp
        Else
            Me.txtObservations.Text = Temp
        End If
        TextBoxtitle.Text = settings.GetValue_settings(Preset(ComboBoxPreset.SelectedIndex))
    End Sub

    Private Sub btnMAJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMAJ.Click
        ' x is kept because LoadPreset clears the items and loses the selection; restoring it
        ' reselects the same entry, which reruns SelectedIndexChanged and reloads what was just
        ' stored.
        Dim x As Integer = ComboBoxPreset.SelectedIndex
        Dim y As Integer = Nothing
        If Not ComboBoxPreset.SelectedIndex = -1 Then
            ' The body is always saved as RTF, so the next load of this key takes the Rtf branch.
            settings.SetValue_settings(Preset(ComboBoxPreset.SelectedIndex), TextBoxtitle.Text, Me.txtObservations.Rtf)
            LoadPreset()
            ComboBoxPreset.SelectedIndex = x
        Else
            ' With no entry selected nothing is saved; FindString matches the start of an item's
            ' text, and every item begins with its group label, so the typed title finds an item
            ' only if it starts with that label.
            y = ComboBoxPreset.FindString(TextBoxtitle.Text)
            If y = -1 Then
            Else
                ComboBoxPreset.SelectedIndex = y
            End If
        End If
    End Sub

    Private Sub CouperToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CouperToolStripButton.Click
        ' Empties the editor completely rather than calling couper, so nothing goes to the
        ' clipboard.
        Me.txtObservations.Rtf = ""
        Me.txtObservations.Text = ""
    End Sub

#Region "STYLE SELECTION"
    'pour recup style selectionné
    Private oStyle_selection As Style_selection

    Dim sFontselectionnee
    Dim sTailleselectionnee
    Dim Tailleselectionnee_toolstrip
    Private oOccurence_recherche As occurence_recherche
    Private i As Integer
    ''' <summary>
    ''' Set when a size typed into cboTaille has been applied, so a later empty or non-numeric text
    ''' undoes that one change; cleared on every selection change.
    ''' </summary>
    Private bTailleAppliquee As Boolean

    ''' <summary>
    ''' Fills the font combo with the installed families, preselects Verdana and size 10, then gives
    ''' every nested toolbar the Professional renderer.
    ''' </summary>
    Public Sub initialiser_a_partir_options()

        'police
        Dim a As Integer
        Dim c As Integer
        Dim d As Integer

        Try
            If cboFontFamily.Items.Count > 0 Then
                cboFontFamily.Items.Clear()
            End If
            For a = 0 To System.Drawing.FontFamily.Families.Length - 1
                cboFontFamily.Items.Add(System.Drawing.FontFamily.Families(a).Name)
            Next
            If cboFontFamily.Items.Count = 0 Then

            Else
                Me.sFontselectionnee = "Verdana"

                ' FindString is a prefix match, so the first family whose name starts with
                ' "Verdana" is chosen; if there is none, c is -1 and nothing is selected.
                c = cboFontFamily.FindString(Me.sFontselectionnee.ToString)
                cboFontFamily.SelectedIndex = c
            End If

        Catch ex As Exception

        End Try

        'taille
        Me.Tailleselectionnee_toolstrip = 10
        ' The size is found as text, so with items "10" and "100" the first one starting with "10"
        ' is selected.
        d = cboTaille.FindString(Me.Tailleselectionnee_toolstrip.ToString)
        If d = -1 Then

        Else
            cboTaille.SelectedIndex = d

        End If

        SetRenderer(Me, ToolStripRenderMode.Professional)
    End Sub

    ''' <summary>
    ''' Walks the control tree recursively and sets RenderMode on any child exposing a property of
    ''' that name, so each toolbar is reached without casting to a specific type.
    ''' </summary>
    Private Sub SetRenderer(ctl As Control, renderMode As ToolStripRenderMode)
        For Each child As Control In ctl.Controls
            Dim prop = System.ComponentModel.TypeDescriptor.GetProperties(child)("RenderMode")
            If prop IsNot Nothing Then
                prop.SetValue(child, renderMode)
            End If
            ' The count tested is the parent's, which is always above zero inside the loop;
            ' recursion still ends, because a child with no controls leaves the inner loop empty.
            If ctl.Controls.Count > 0 Then
                SetRenderer(child, renderMode)
            End If
        Next
    End Sub

    Private Sub cboFontFamily_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFontFamily.SelectedIndexChanged
        Try
            'si ya préselection du choix par code (remise à vide à 0 de la cbo sans choix utilisateur), 
            'on bloque le declenchement de l'evenement à la selection de l'index svoulu dans la zone de liste deroulante
            If Not Me.cboFontFamily.Text = "" Or IsNumeric(Me.cboFontFamily.Text) = False Then

                'récup style selection
                Me.recuperer_style_selection()
                Dim font As System.Drawing.FontFamily
                ' The FontFamily constructor throws for a name that is not installed; the Catch
                ' then leaves the editor's formatting unchanged.
                font = New System.Drawing.FontFamily(Me.cboFontFamily.Text)

                'mémorisation du choix fait par le user hors code
                sFontselectionnee = cboFontFamily.Items.Item(cboFontFamily.SelectedIndex)

                'variable objet pr la gestion du style de selection
                oStyle_selection.police = font

                'recreer_style_selection
                Me.recreer_style_selection()
                ' This sets cboFontFamily.SelectedIndex again, but to the index already selected,
                ' so the handler is not raised a second time.
                Me.mettre_a_jour_barre_outil()
                Me.txtObservations.Focus()
            Else
                'récup style selection
                Me.recuperer_style_selection()
                'recreer_style_selection
                Me.recreer_style_selection()
                Me.mettre_a_jour_barre_outil()
                Me.txtObservations.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Items are parsed with CInt, so every size item must be numeric text; a fractional size is
    ''' rounded before it is applied.
    ''' </summary>
    Private Sub cboTaille_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTaille.SelectedIndexChanged
        Try

            'récup style selection
            Me.recuperer_style_selection()

            'variable objet pr la gestion du style de selection
            oStyle_selection.taille = CInt(cboTaille.Items.Item(cboTaille.SelectedIndex))

            'recreer_style_selection
            Me.recreer_style_selection()
            ' Focus returns to the editor so the next keystroke types into the text instead of the
            ' combo.
            Me.mettre_a_jour_barre_outil()
            Me.txtObservations.Focus()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboTaille_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTaille.TextChanged
        Try
            ' Empty or non-numeric text undoes the size last applied from this box, if any. Numeric
            ' text goes through CInt, which rounds to even: 10.5 gives 10 and 11.5 gives 12.
            If Me.cboTaille.Text = "" Or IsNumeric(Me.cboTaille.Text) = False Then
                'RAZ en undo ligne comme si rien ne s'etait produit
                If bTailleAppliquee Then Me.txtObservations.Undo()
                ' Cleared so that further non-numeric edits do not undo older, unrelated changes.
                bTailleAppliquee = False
            Else

                'récup style selection
                Me.recuperer_style_selection()

                'variable objet pr la gestion du style de selection
                oStyle_selection.taille = CInt(Me.cboTaille.Text)

                'recreer_style_selection
                Me.recreer_style_selection()
                ' Set after the size is applied, so only a change this handler made can be undone.
                bTailleAppliquee = True
                Me.mettre_a_jour_barre_outil()

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' SelectionFont is null when the selection mixes fonts; reading FontFamily then throws, and
    ''' the Catch leaves oStyle_selection with its previous values for every field.
    ''' </summary>
    Public Sub recuperer_style_selection()
        Try

            Dim selFont As Font
            selFont = Me.txtObservations.SelectionFont

            oStyle_selection.police = selFont.FontFamily
            oStyle_selection.taille = selFont.Size
            oStyle_selection.gras = selFont.Bold
            oStyle_selection.italic = selFont.Italic
            oStyle_selection.souligne = selFont.Underline
            oStyle_selection.barre = selFont.Strikeout
            oStyle_selection.couleur = Me.txtObservations.SelectionColor
            oStyle_selection.couleur_fond = Me.txtObservations.SelectionBackColor


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Starts from FontStyle.Regular (0) and ORs in one flag per boolean; with gras and souligne
    ''' set, style is Bold Or Underline = 1 Or 4 = 5.
    ''' </summary>
    Public Sub recreer_style_selection()
        Try
            'création d'une police 
            Dim style As FontStyle
            'il faut faire une condition par style (jamais vu avec complexe car changement complet style)
            If oStyle_selection.gras = True Then style = style Or FontStyle.Bold
            If oStyle_selection.italic = True Then style = style Or FontStyle.Italic
            If oStyle_selection.souligne = True Then style = style Or FontStyle.Underline
            If oStyle_selection.barre = True Then style = style Or FontStyle.Strikeout

            Dim selFont As Font
            ' One Font is built for the whole selection, so mixed formatting inside it is replaced
            ' by a single family, size and style.
            selFont = New Font(oStyle_selection.police, oStyle_selection.taille, style)


            Me.txtObservations.SelectionFont = selFont

            Me.txtObservations.SelectionBackColor = oStyle_selection.couleur_fond
            Me.txtObservations.SelectionColor = oStyle_selection.couleur

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pushes oStyle_selection back into the font combo, size combo and style buttons; each part
    ''' has its own Try so a failure in one still lets the others update.
    ''' </summary>
    Public Sub mettre_a_jour_barre_outil()

        Dim a As Integer
        Dim b As Integer

        'policeFamilly
        Try
            Me.sFontselectionnee = Me.oStyle_selection.police.Name
            a = Me.cboFontFamily.FindString(Me.sFontselectionnee.ToString)
            If a = -1 Then

            Else
                Me.cboFontFamily.SelectedIndex = a
            End If
        Catch ex As Exception

        End Try

        'taille police
        Try
            Me.sTailleselectionnee = Me.oStyle_selection.taille
            ' A size of 10.5 is looked up as "10.5"; with no item starting with that text it is
            ' written into the combo text, which raises cboTaille_TextChanged and applies the size
            ' again.
            b = Me.cboTaille.FindString(Me.sTailleselectionnee.ToString)
            If Not b = -1 Then
                Me.cboTaille.SelectedIndex = b
            Else
                Me.cboTaille.Text = Me.oStyle_selection.taille.ToString()
            End If
        Catch ex As Exception

        End Try

        'style gras
        Try
            If oStyle_selection.gras = True Then
                Me.GrasStripButton.Checked = True
            Else
                Me.GrasStripButton.Checked = False
            End If
            'style italic
            If oStyle_selection.italic = True Then
                Me.ItalicStripButton.Checked = True
            Else
                Me.ItalicStripButton.Checked = False
            End If
            'style souligné
            If oStyle_selection.souligne = True Then
                Me.soulignerStripButton.Checked = True
            Else
                Me.soulignerStripButton.Checked = False
            End If

        Catch ex As Exception

        End Try
    End Sub

    Public Sub annuler()
        Try
            ' Toolbar buttons do not take focus from the editor, so this check passes when the
            ' action comes from the toolbar.
            If Me.txtObservations.ContainsFocus Then
                Me.txtObservations.Undo()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub retablir()
        Try
            If Me.txtObservations.ContainsFocus Then
                Me.txtObservations.Redo()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub couper()
        Try
            If Me.txtObservations.ContainsFocus Then
                ' Cut runs only when something is selected.
                If Me.txtObservations.SelectionLength > 0 Then
                    Me.txtObservations.Cut()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub copier()
        Try
            If Me.txtObservations.ContainsFocus Then
                ' The whole text is selected before copying, so everything in the editor is
                ' copied, not just the current selection.
                Me.txtObservations.SelectAll()
                Me.txtObservations.Copy()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Replaces the current selection, with no focus check, and prefers the RTF clipboard format so
    ''' formatting survives; with neither RTF nor text on the clipboard nothing changes.
    ''' </summary>
    Public Sub coller()

        'Create a DataObject to hold data from the clipboard.
        Dim iData As IDataObject = Clipboard.GetDataObject()

        'check for presence of RTF.
        If (iData.GetDataPresent(DataFormats.Rtf)) Then
            txtObservations.SelectedRtf = iData.GetData(DataFormats.Rtf)
        'check for presence of text.
        ElseIf (iData.GetDataPresent(DataFormats.Text)) Then
            txtObservations.SelectedText = iData.GetData(DataFormats.Text)
        End If

    End Sub

    Public Sub selectionner_tout()
        Try
            If Me.txtObservations.ContainsFocus Then
                Me.txtObservations.SelectAll()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles bold relative to the current selection's font, which must be read first; italic,
    ''' souligner and barrer follow the same read, flip, rebuild and sync order for their own flag.
    ''' </summary>
    Public Sub gras()
        Try
            'récup style selection
            Me.recuperer_style_selection()
            'variable objet pr la gestion du style de selection
            If oStyle_selection.gras = True Then
                oStyle_selection.gras = False
            Else
                oStyle_selection.gras = True
            End If
            'recreer_style_selection
            Me.recreer_style_selection()
            Me.mettre_a_jour_barre_outil()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub italic()
        Try
            'récup style selection
            Me.recuperer_style_selection()
            'variable objet pr la gestion du style de selection
            If oStyle_selection.italic = True Then
                oStyle_selection.italic = False
            Else
                oStyle_selection.italic = True
            End If
            'recreer_style_selection
            Me.recreer_style_selection()
            Me.mettre_a_jour_barre_outil()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub souligner()
        Try
            'récup style selection
            Me.recuperer_style_selection()
            'variable objet pr la gestion du style de selection
            If oStyle_selection.souligne = True Then
                oStyle_selection.souligne = False
            Else
                oStyle_selection.souligne = True
            End If
            'recreer_style_selection
            Me.recreer_style_selection()
            Me.mettre_a_jour_barre_outil()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub barrer()
        Try
            'récup style selection
            Me.recuperer_style_selection()
            'variable objet pr la gestion du style de selection
            If oStyle_selection.barre = True Then
                oStyle_selection.barre = False
            Else
                oStyle_selection.barre = True
            End If
            'recreer_style_selection
            Me.recreer_style_selection()
            Me.mettre_a_jour_barre_outil()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The dialog only updates oStyle_selection and reformats the text; recreer_style_selection
    ''' then applies the chosen style, including bold and color, to the current selection.
    ''' </summary>
    Public Sub police()
        Try
            'récup style selection
            Me.recuperer_style_selection()
            Me.changer_police()

            'recreer_style_selection
            Me.recreer_style_selection()
            Me.mettre_a_jour_barre_outil()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Offers sizes from 8 to 48; on OK, family, effects, point size and color all go into
    ''' oStyle_selection.
    ''' </summary>
    Public Sub changer_police()
        Dim d As New System.Windows.Forms.FontDialog
        Try
            With d
                .Font = d.Font
                .ShowColor = True
                .ShowApply = True
                .ShowEffects = True
                .ShowHelp = False
                .Color = d.Color
                .AllowScriptChange = True
                .AllowSimulations = True
                .AllowVectorFonts = True
                .AllowVerticalFonts = False
                .FixedPitchOnly = False
                .FontMustExist = True
                .MaxSize = 48
                .MinSize = 8
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    oStyle_selection.police = .Font.FontFamily
                    oStyle_selection.gras = .Font.Bold
                    oStyle_selection.italic = .Font.Italic
                    oStyle_selection.souligne = .Font.Underline
                    oStyle_selection.barre = .Font.Strikeout
                    oStyle_selection.taille = .Font.SizeInPoints
                    oStyle_selection.couleur = .Color
                End If
            End With

            ' Runs whether or not the dialog was accepted: all text is selected and gets the
            ' family and size with regular style, so the later recreer_style_selection in police
            ' applies the full style to the whole text.
            Me.txtObservations.SelectAll()
            Me.txtObservations.SelectionFont = New Font(oStyle_selection.police, oStyle_selection.taille)

            'V1.0.11 : mémorisation
            My.Settings.CurrentFont = New Font(oStyle_selection.police, oStyle_selection.taille, FontStyle.Regular)
            My.Settings.Save()


        Catch ex As Exception

        End Try
    End Sub

    Public Sub couleur_texte()
        Try
            'récup style selection
            Me.recuperer_style_selection()
            Me.coloriser_texte()

            'recreer_style_selection
            Me.recreer_style_selection()
            Me.mettre_a_jour_barre_outil()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub coloriser_texte()
        Dim cd As New System.Windows.Forms.ColorDialog
        ' Static, so custom colors picked in one call are offered again in the next; the starting
        ' palette is red, green and blue, and coloriser_fond keeps its own separate array.
        Static tabColor As Integer() = {RGB(255, 0, 0), RGB(0, 255, 0), RGB(0, 0, 255)}
        Try
            With cd
                .Color = cd.Color
                .CustomColors = tabColor
                .AllowFullOpen = True
                .AnyColor = True
                .FullOpen = True
                .SolidColorOnly = True
                .ShowHelp = False

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    oStyle_selection.couleur = .Color
                    ' The dialog's custom colors are kept only when the user confirms with OK.
                    tabColor = .CustomColors
                End If

                cd.Reset()
            End With
        Catch ex As Exception

        End Try
    End Sub
    Public Sub couleur_arriereplan_texte()
        Try
            'récup style selection
            Me.recuperer_style_selection()
            Me.coloriser_fond()

            'recreer_style_selection
            Me.recreer_style_selection()
            Me.mettre_a_jour_barre_outil()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub coloriser_fond()
        Dim cd As New System.Windows.Forms.ColorDialog
        Static tabColor As Integer() = {RGB(255, 0, 0), RGB(0, 255, 0), RGB(0, 0, 255)}
        Try
            With cd
                .Color = cd.Color
                .CustomColors = tabColor
                .AllowFullOpen = True
                .AnyColor = True
                .FullOpen = True
                .SolidColorOnly = True
                .ShowHelp = False

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    oStyle_selection.couleur_fond = .Color
                    tabColor = .CustomColors
                End If

                cd.Reset()
            End With
        Catch ex As Exception

        End Try
    End Sub

    Public Sub indenter()

        Try
            'le seul element par défaut dans word  déplace le texte avec un recodage de coordonnées
            'retour a la ligne avec saut de ligne / permet saut de page sans lui...
            If Me.txtObservations.ContainsFocus Then
                With Me.txtObservations
                    ' SelectionIndent is in pixels, so each call indents the selected paragraphs
                    ' by 30 more.
                    .SelectionIndent += 30
                End With
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub deindenter()
        Try
            'le seul element par défaut dans word  déplace le texte avec un recodage de coordonnées
            'retour a la ligne avec saut de ligne / permet saut de page sans lui...
            If Me.txtObservations.ContainsFocus Then
                ' Nothing is done at zero; from 30 one call reaches 0, and a further call does
                ' nothing.
                If Me.txtObservations.SelectionIndent = 0 Then

                Else
                    With Me.txtObservations
                        .SelectionIndent -= 30
                    End With
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub aligner_gauche()
        Try
            If Me.txtObservations.ContainsFocus Then
                ' Alignment applies to the paragraphs touched by the selection, and only when the
                ' editor has focus.
                Me.txtObservations.SelectionAlignment = HorizontalAlignment.Left
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Sub aligner_centre()
        Try
            If Me.txtObservations.ContainsFocus Then
                Me.txtObservations.SelectionAlignment = HorizontalAlignment.Center
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Sub aligner_droite()
        Try
            If Me.txtObservations.ContainsFocus Then
                Me.txtObservations.SelectionAlignment = HorizontalAlignment.Right
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Unchecks the state of each clipboard, undo, style and alignment button.
    ''' </summary>
    Private Sub Reset_ToolStrip()
        CouperToolStripButton.Checked = False
        CopierToolStripButton.Checked = False
        CollerToolStripButton.Checked = False
        AnnulerStripButton.Checked = False
        retablirStripButton.Checked = False
        GrasStripButton.Checked = False
        ItalicStripButton.Checked = False
        soulignerStripButton.Checked = False
        AlignementGaucheToolstripButton.Checked = False
        centrerToolStripButton1.Checked = False
        AlignementdroitToolStripButton.Checked = False
    End Sub

    Private Sub CopierToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopierToolStripButton.Click
        Me.copier()

    End Sub

    Private Sub CollerToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollerToolStripButton.Click
        Me.coller()
    End Sub

    Private Sub AnnulerStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnulerStripButton.Click
        Me.annuler()


    End Sub

    Private Sub retablirStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retablirStripButton.Click
        Me.retablir()
    End Sub

    Private Sub GrasStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrasStripButton.Click
        Me.gras()
    End Sub

    Private Sub ItalicStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItalicStripButton.Click
        Me.italic()

    End Sub

    Private Sub soulignerStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles soulignerStripButton.Click
        Me.souligner()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when wired to an event at run time.
    ''' </summary>
    Private Sub barrerStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.barrer()
    End Sub

    Private Sub couleurfondStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the font dialog through police, not a background color dialog.
        Me.police()
    End Sub

    Private Sub couleurtexteStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.couleur_texte()
    End Sub

    Private Sub couleurfondToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the color dialog for the selection's background color.
        Me.couleur_arriereplan_texte()
    End Sub

    Private Sub AlignementGaucheToolstripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignementGaucheToolstripButton.Click
        Me.aligner_gauche()
    End Sub

    Private Sub centrerToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles centrerToolStripButton1.Click
        Me.aligner_centre()
    End Sub

    Private Sub AlignementdroitToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignementdroitToolStripButton.Click
        Me.aligner_droite()
    End Sub

    ''' <summary>
    ''' Keeps the toolbar in step with the font and colors at the caret or selection.
    ''' </summary>
    Private Sub txtObservations_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtObservations.SelectionChanged
        recuperer_style_selection()
        mettre_a_jour_barre_outil()
        ' Must come after mettre_a_jour_barre_outil: writing the size combo text can run
        ' cboTaille_TextChanged and set the flag, and clearing it here stops a later undo of a
        ' size the user never typed.
        bTailleAppliquee = False
    End Sub
End Class
