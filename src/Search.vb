''' <summary>
''' Builds the patient search form. On load it fills the origin, therapy and diagnosis drop-downs
''' from their tables and shows patient and consultation totals. _clauseWhere turns the checked
''' filters and typed fields into a chain of " and ..." conditions. preview appends that chain after
''' "where 1" in a count query to show the number of matches whenever a filter control changes, and
''' the search button hands the same chain to Consultations before asking it to show results.
''' Advanced users can click the preview label to swap the filter groups for a debug panel that runs
''' the SQL typed in debug_sqlBox, either as a query shown in a grid or, from the toolbar, as an
''' action statement.
''' </summary>
Public Class Search

    ''' <summary>
    ''' Patient list query joining PatientNew to Origines and therapie; it ends in "where 1" so that
    ''' fragments from _clauseWhere, each starting with " and ", can be appended as they are.
    ''' </summary>
    Dim requete_GridView As String = "SELECT PatientNew.PatientID, PatientNew.[Actif], PatientNew.Nom, PatientNew.Prenom, PatientNew.DateNaiss, PatientNew.Nom, PatientNew.TelPort, PatientNew.CodePost, PatientNew.NomOrigine, Origines.LibelleOrigine, therapie.label_therapie, PatientNew.Nom, MainDiag,personnalite, mydiag, PatientNew.Nom, DatePremConsult, DatePremConsult FROM ((PatientNew INNER JOIN Origines ON PatientNew.CodeOrigine = Origines.codeOrigine) INNER JOIN therapie ON PatientNew.therapie = therapie.idx)  where 1"

    Private Sub Btn_Search_Click(sender As Object, e As EventArgs) Handles Btn_Search.Click
        ' The where fragment is stored on Consultations before affiche_resultats is called, so the
        ' display uses the filters as they stand at the click.
        Consultations.requete_gridview_where = _clauseWhere()
        Consultations.affiche_resultats()
    End Sub

    ''' <summary>
    ''' Clears the three drop-downs before filling them, so a repeated load does not list every
    ''' label twice, and starts with the debug panel hidden and the three filter groups shown.
    ''' </summary>
    Private Sub Search_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Initialisation
        filtrecbo_diagnostic.Items.Clear()
        filtrecbo_origines.Items.Clear()
        filtrecbo_therapie.Items.Clear()
        debug_container.Visible = False
        GroupBox1.Visible = True             'FILTRAGE / RECHERCHE
        GroupBox2.Visible = True             'SELECTION / ADMINISTRATIF
        GroupBox3.Visible = True             'RECHERCHE TEXTE

        ' Recherche active
        Dim ds As DataSet
        ' Origins are read by column name and kept in table order; empty labels are skipped, so
        ' the list can hold fewer entries than the table has rows.
        ds = SQL.connex("SELECT * FROM Origines")
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If ds.Tables(0).Rows(i).Item("LibelleOrigine").ToString <> "" Then            ' on ne met pas les entrées avec aucun texte
                filtrecbo_origines.Items.Add(ds.Tables(0).Rows(i).Item("LibelleOrigine").ToString)
            End If
        Next

        ' Therapy labels come from the second column (index 1), sorted by label; the shown text is
        ' the only link back to the row, since getidx_From_filtrecbo_therapie looks the label up
        ' again to find its idx.
        ds = SQL.connex("SELECT * FROM therapie order by label_therapie ASC")
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If ds.Tables(0).Rows(i).Item(1).ToString <> "" Then            ' on ne met pas les entrées avec aucun texte
                filtrecbo_therapie.Items.Add(ds.Tables(0).Rows(i).Item(1).ToString)
            End If
        Next
        ' Same pattern for diagnoses: second column, sorted, empty labels left out, and the label
        ' later turned back into an idx by getidx_From_filtrecbo_diagnostic.
        ds = SQL.connex("SELECT * FROM diagnostic order by label_mydiag ASC")
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If ds.Tables(0).Rows(i).Item(1).ToString <> "" Then            ' on ne met pas les entrées avec aucun texte
                filtrecbo_diagnostic.Items.Add(ds.Tables(0).Rows(i).Item(1).ToString)
            End If
        Next
        With textSearched
            ' SuggestAppend both drops down matching keywords and completes the typed text inline.
            .AutoCompleteCustomSource = AutoComplete.SI_KeyWords               ' AutoComplete sur les mots clés
            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
        End With

        Dim Nb_Patients_loaded, Nb_Patients_Activ, Nb_Patients_NonActif, Nb_Consultations As Integer
        ' Four separate counts; rows whose actif is neither true nor false count in the total but
        ' in neither of the open or closed figures, so those two need not add up to the total.
        Nb_Patients_loaded = SQL.read("select count(*) from patientnew")
        Nb_Patients_Activ = SQL.read("select count(*) from patientnew where actif=true")
        Nb_Patients_NonActif = SQL.read("select count(*) from patientnew where actif=false")
        Nb_Consultations = SQL.read("select count(*) from consultationnew")
        label2.Text = "| Patients dans la base : " & Nb_Patients_loaded.ToString & " | Dossiers ouverts : " & Nb_Patients_Activ.ToString & " | Dossiers fermés : " & Nb_Patients_NonActif.ToString & " | Nombre de consultations : " & Nb_Consultations.ToString
        ' Placeholder until preview writes the first count.
        label_preview.Text = ("En attente...")
    End Sub

    ''' <summary>
    ''' Runs the debug box text as a query and binds its first table to the grid; any exception is
    ''' shown in a message box instead of leaving the handler.
    ''' </summary>
    Private Sub debug_btnGo_Click(sender As Object, e As EventArgs) Handles debug_btnGo.Click
        Try
            Dim ds As DataSet
            ds = SQL.connex(debug_sqlBox.Text)
            debug_dgv.DataSource = ds.Tables(0)
            debug_label.Text = ds.Tables(0).Rows.Count.ToString & " résultats."
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Erreur Requete")
        End Try
    End Sub

    Private Sub Search_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' gestion de l'interface : affichage des contrôles
        debug_container.SetBounds(0, 0, Me.Width, Me.Height - 70)
        ' The button sits 12 px from the left, its own height plus 80 px above the bottom, and is
        ' 40 px narrower than the form; e.g. an 800x600 form with a 30 px button puts it at y=490,
        ' 760 wide, while the debug panel takes 800x530.
        Btn_Search.SetBounds(12, Me.Height - Btn_Search.Height - 80, Me.Width - 40, Btn_Search.Height)
    End Sub

    Private Sub label_preview_Click(sender As Object, e As EventArgs) Handles label_preview.Click
        ' For users who are not advanced, the click does nothing.
        If Not ClassVelriNix.AdvancedUser Then Exit Sub

        ' Each branch sets every control to the opposite state, so after the click either the
        ' debug panel or the filter controls are visible, never both.
        If debug_container.Visible = True Then
            debug_container.Visible = False
            GroupBox1.Visible = True             'FILTRAGE / RECHERCHE
            GroupBox2.Visible = True             'SELECTION / ADMINISTRATIF
            GroupBox3.Visible = True             'RECHERCHE TEXTE
            filtrechk_inactifs.Visible = True
            filtrechk_actif.Visible = True
        Else
            debug_container.Visible = True
            GroupBox1.Visible = False             'FILTRAGE / RECHERCHE
            GroupBox2.Visible = False             'SELECTION / ADMINISTRATIF
            GroupBox3.Visible = False             'RECHERCHE TEXTE
            filtrechk_inactifs.Visible = False
            filtrechk_actif.Visible = False
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Only the verdict is shown here; the failure message sends the user to the error log for
        ' details.
        If BddVerif.version8 = True Then
            MsgBox("La base ne nécessite pas de mise à jour.", MsgBoxStyle.Information, "Base OK")
        Else
            MsgBox("Consultez le journal d'erreur, la base n'est pas conforme à la version 8")
        End If

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            ' The box text is run as an action statement; a False result and an exception are
            ' reported differently, the first pointing to the error log, the second showing the
            ' exception text.
            If SQL.connex_Action(debug_sqlBox.Text) = True Then
                MsgBox("La requete a été effectuée avec SUCCES !")
            Else
                MsgBox("Erreur dans la requete, consultez le journal d'erreur.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Erreur Requete UPDATE")
        End Try
    End Sub

    ''' <summary>
    ''' Returns only " and ..." conditions, or an empty string when no filter applies, so callers
    ''' must put it after a base condition such as "where 1". Name, first name, postal code, town,
    ''' origin, anamnesis and analysis text have each apostrophe doubled before being quoted.
    ''' </summary>
    Function _clauseWhere() As String
        '############################################################################
        ' Cette fonction retourne la partie WHERE de la requete de recherche
        '
        Dim whereClause, strInfoFiltre As String
        whereClause = ""
        ' Est-ce qu'on affiche ou pas seulement les dossiers actifs
        strInfoFiltre = " | Filtre : "

        ' Traced: active only gives " and actif=true", inactive only gives " and actif=false",
        ' both checked are reset to "" by the third test, and neither checked also leaves "", so
        ' all files are returned.
        If filtrechk_actif.Checked = True Then
            whereClause = " and actif=true"
        End If
        If filtrechk_inactifs.Checked = True Then
            whereClause = " and actif=false"        ' ici on a forcément que les inactifs de selectionnés
        End If
        If filtrechk_actif.Checked And filtrechk_inactifs.Checked = True Then       ' ici on est obligé que c'est les 2
            whereClause = ""        ' donc on prends tout 
        End If
        '#######################################################################
        ' FILTRAGE
        '#######################################################################
        ' FILTRAGE PAR DIAGNOSTIC
        '#######################################################################
        If filtrechk_byDiagnostic.Checked = True Then
            ' The selected label is turned into its idx; e.g. a diagnosis row with idx 5 adds "
            ' and mydiag=5". No selection or a failed lookup gives 1, so the filter then matches
            ' idx 1 instead of being dropped.
            whereClause = whereClause & " and mydiag=" & getidx_From_filtrecbo_diagnostic()
            strInfoFiltre = strInfoFiltre & " par diagnostic"
        End If
        '#######################################################################
        ' FILTRAGE PAR LIBELLE ORIGINE
        '#######################################################################      
        If filtrechk_byOrigine.Checked = True Then
            ' Origin is compared by label on the joined Origines table; with no selection the
            ' quotes end up empty, so only rows with an empty label would match.
            whereClause += " and Origines.LibelleOrigine='" & Replace(CStr(filtrecbo_origines.SelectedItem), "'", "''") & "'"
            strInfoFiltre = strInfoFiltre & " par origines"
        End If
        '#######################################################################
        ' FILTRAGE PAR THERAPIE
        '#######################################################################
        If filtrechk_bytherapie.Checked = True Then
            ' Same idx lookup and the same fallback to 1 as the diagnosis filter.
            whereClause = whereClause & " and therapie=" & getidx_From_filtrecbo_therapie()
            strInfoFiltre = strInfoFiltre & " par thérapie"
        End If
        '#######################################################################
        ' FILTRAGE PAR RECHERCHE
        '#######################################################################
        If filtrechk_search.Checked = True Then
            ' This rewrites the text box itself, so the user sees apostrophes vanish; since it
            ' runs first, the anamnesis and analysis tests below then search the stripped text
            ' too, e.g. "l'ami" becomes "lami" here but is sent as "l''ami" when only those later
            ' boxes are checked.
            textSearched.Text = Replace(textSearched.Text, "'", "")     ' supression des ' apostrophe qui ferait planter le select
            whereClause = whereClause & " and (V3_notes Like '%" & textSearched.Text & "%')"
            strInfoFiltre = strInfoFiltre & " contient " & textSearched.Text & " dans le nom ou le prénom ou les mots clés"
            strInfoFiltre = strInfoFiltre & " des patients."
        End If
        If filtrechk_anamnese.Checked Then                                      ' Anamnèse
            ' Anamnesis and analysis both reuse the search box, each adding its own AND condition,
            ' so with both checked a patient must contain the text in both fields.
            whereClause = whereClause & " and (Anamnese like '%" & Replace(textSearched.Text, "'", "''") & "%')"
            strInfoFiltre = strInfoFiltre & ", dans l'anamnèse"
        End If
        If filtrechk_analyse.Checked Then                                       ' Analyse synchronique
            whereClause = whereClause & " and (EtudeCas like '%" & Replace(textSearched.Text, "'", "''") & "%')"
            strInfoFiltre = strInfoFiltre & ", dans l'analyse synchronique"
        End If
        '#######################################################################
        ' FILTRAGE PAR NOM (EXACT)
        '#######################################################################
        If txt_nom.Text <> "" Then
            ' Name, first name, postal code and town are exact matches added only when their box
            ' is not empty; e.g. a name D'Or becomes (nom='D''Or').
            whereClause = whereClause & " and (nom='" & Replace(txt_nom.Text, "'", "''") & "')"
        End If
        '#######################################################################
        ' FILTRAGE PAR PRENOM (EXACT)
        '#######################################################################
        If txt_prenom.Text <> "" Then
            whereClause = whereClause & " and (prenom='" & Replace(txt_prenom.Text, "'", "''") & "')"
        End If
        '#######################################################################
        ' FILTRAGE PAR CODE POSTAL
        '#######################################################################
        If txt_codepostal.Text <> "" Then
            whereClause = whereClause & " and (CodePost='" & Replace(txt_codepostal.Text, "'", "''") & "')"
        End If
        '#######################################################################
        ' FILTRAGE PAR ville
        '#######################################################################
        If txt_ville.Text <> "" Then
            whereClause = whereClause & " and (ville='" & Replace(txt_ville.Text, "'", "''") & "')"
        End If        ' FIN PARTIE RECHERCHE POINTUE

        '############################################################################
        ' FIN DE REMPLISSAGE DU WHERE DE LA REQUETE
        whereClause = whereClause
        Return whereClause
    End Function

    ''' <summary>
    ''' Looks the selected therapy label up again to get its idx. Any failure, such as no selected
    ''' item or no matching row, is caught and gives 1, as does an idx of 0; with duplicate labels
    ''' the first returned row is used.
    ''' </summary>
    Private Function getidx_From_filtrecbo_therapie() As Integer
        ' Cette fonction renvoie l'IDX de la thérapie sélectionnée dans la Liste Déroulante
        Dim ds As DataSet
        Dim leretour As Integer
        Try
            ds = SQL.connex("SELECT idx from therapie where label_therapie='" & filtrecbo_therapie.SelectedItem.ToString.Replace("'", "''") & "'")
            If ds.Tables(0).Rows(0).Item(0) <> 0 Then
                leretour = ds.Tables(0).Rows(0).Item(0)
            Else
                leretour = 1
            End If
        Catch ex As Exception
            leretour = 1             ' traitement de l'exception ici / situé si i=NULL
        End Try
        Return leretour
    End Function
    ''' <summary>
    ''' Same lookup and same fallback to 1 as the therapy version, on the diagnostic table.
    ''' </summary>
    Private Function getidx_From_filtrecbo_diagnostic() As Integer
        ' Cette fonction renvoie l'IDX du diagnostic sélectionné dans la Liste Déroulante
        Dim ds As DataSet
        Dim leretour As Integer
        Try
            ds = SQL.connex("SELECT idx from diagnostic where label_mydiag='" & filtrecbo_diagnostic.SelectedItem.ToString.Replace("'", "''") & "'")
            If ds.Tables(0).Rows(0).Item(0) <> 0 Then
                leretour = ds.Tables(0).Rows(0).Item(0)
            Else
                leretour = 1
            End If
        Catch ex As Exception
            leretour = 1             ' traitement de l'exception ici / situé si i=NULL
        End Try
        Return leretour
    End Function

    Private Sub preview()
        ' Uses the same joins as requete_GridView; because it calls _clauseWhere, a preview with
        ' text search checked also strips apostrophes from the search box.
        label_preview.Text = "Résultats : " & SQL.read("select count(*) from ((PatientNew INNER JOIN Origines ON PatientNew.CodeOrigine = Origines.codeOrigine) INNER JOIN therapie ON PatientNew.therapie = therapie.idx)  where 1 " & _clauseWhere()).ToString
    End Sub

    ''' <summary>
    ''' Each checkbox change refreshes the count at once.
    ''' </summary>
    Private Sub filtrechk_actif_CheckedChanged(sender As Object, e As EventArgs) Handles filtrechk_actif.CheckedChanged
        preview()
    End Sub

    Private Sub filtrechk_inactifs_CheckedChanged(sender As Object, e As EventArgs) Handles filtrechk_inactifs.CheckedChanged
        preview()
    End Sub

    Private Sub filtrechk_analyse_CheckedChanged(sender As Object, e As EventArgs) Handles filtrechk_analyse.CheckedChanged
        preview()
    End Sub

    Private Sub filtrechk_anamnese_CheckedChanged(sender As Object, e As EventArgs) Handles filtrechk_anamnese.CheckedChanged
        preview()
    End Sub

    Private Sub filtrechk_search_CheckedChanged(sender As Object, e As EventArgs) Handles filtrechk_search.CheckedChanged
        preview()
    End Sub

    ''' <summary>
    ''' A new selection refreshes the count only while its filter checkbox is on, since otherwise
    ''' the selection does not enter the clause.
    ''' </summary>
    Private Sub filtrecbo_diagnostic_SelectedValueChanged(sender As Object, e As EventArgs) Handles filtrecbo_diagnostic.SelectedValueChanged
        If filtrechk_byDiagnostic.Checked Then preview()
    End Sub

    Private Sub filtrecbo_origines_SelectedValueChanged(sender As Object, e As EventArgs) Handles filtrecbo_origines.SelectedValueChanged
        If filtrechk_byOrigine.Checked Then preview()
    End Sub

    Private Sub filtrecbo_therapie_SelectedValueChanged(sender As Object, e As EventArgs) Handles filtrecbo_therapie.SelectedValueChanged
        If filtrechk_bytherapie.Checked Then preview()
    End Sub

    ''' <summary>
    ''' Free-text fields refresh on leaving the field rather than on each keystroke, so one count
    ''' query runs per edit.
    ''' </summary>
    Private Sub txt_codepostal_LostFocus(sender As Object, e As EventArgs) Handles txt_codepostal.LostFocus
        preview()
    End Sub

    Private Sub txt_nom_LostFocus(sender As Object, e As EventArgs) Handles txt_nom.LostFocus
        preview()
    End Sub

    Private Sub txt_ville_LostFocus(sender As Object, e As EventArgs) Handles txt_ville.LostFocus
        preview()
    End Sub

    Private Sub txt_prenom_LostFocus(sender As Object, e As EventArgs) Handles txt_prenom.LostFocus
        preview()
    End Sub
End Class
