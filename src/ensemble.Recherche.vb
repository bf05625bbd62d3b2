' Builds the search screen of the accounts form. The filter controls are turned into a query that
' joins patients, consultations and payment types. Its result is shown in the Dataensemble grid
' and summed up in the two result labels. Genese_SQL returns the query and also rebuilds the
' shared critere_de_choix text, which Affichage then appends to the totals label, so the query
' must be built first. Affichage runs every search, including the one behind the QIF export, which
' first forces the period filters and then reads dts_Filtre, the form-level dataset Affichage
' leaves behind. GenereTableau writes the grid's table, or one of the ledger tables when
' LivreDeCompte is set, to a tab-separated file.
Partial Public Class ensemble
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selon le nouveau Filtre, il recalcul selon la nouvelle situation
    ''' afichage dans Lab_recherche de la recherche avec le nombre et le montant d'honoraires.
    ''' </summary>
    ''' <param name="dts_stat">requete</param>
    ''' <remarks></remarks>
    Private Sub Stat_recherche(ByVal dts_stat As System.Data.DataSet)

        ' Counts every row of the first table before any column check, so an empty result shows 0.
        Lab_recherche_nb.Text = dts_stat.Tables(0).Rows.Count.ToString & " résultats filtrés."

        'On va recalculer les recettes
        Dim recette As Integer = 0 'contiendra le résultat du calcul des recettes
        Dim impaye As Integer = 0
        Dim test_I As Boolean = False
        Dim test_S As Boolean = False
        Dim Solde As String = ""

        ' Scans the column captions once: test_I gates the summing loop and test_S gates the
        ' balance text, so a result without these columns leaves the totals at 0 and the balance
        ' text empty.
        For i = 0 To dts_stat.Tables(0).Columns.Count - 1
            If dts_stat.Tables(0).Columns(i).Caption = "TarifConsult" Then test_I = True
            If dts_stat.Tables(0).Columns(i).Caption = "solde" Then test_S = True
        Next

        If test_I Then 'honoraires
            For A = 0 To dts_stat.Tables(0).Rows.Count - 1
                ' Empty cells (DBNull gives an empty string) are skipped because CInt would throw
                ' on them. Values are added as whole numbers, so CInt rounds a cell of 12.5 to 12
                ' before adding it.
                If dts_stat.Tables(0).Rows.Item(A).Item("TarifConsult").ToString <> "" Then recette = recette + CInt(dts_stat.Tables(0).Rows.Item(A).Item("TarifConsult"))
                ' solde is TarifConsult minus honoraires per row, as Genese_SQL builds it. For
                ' example, 50 paid for 60 billed gives -10, and a total of -10 is shown below as a
                ' debit balance.
                If dts_stat.Tables(0).Rows.Item(A).Item("solde").ToString <> "" Then impaye = impaye + CInt(dts_stat.Tables(0).Rows.Item(A).Item("solde"))
            Next
        End If
        If test_S Then 'solde

            ' The sign of the summed balance picks the wording: positive means more was paid than
            ' billed, negative the reverse, and exactly 0 reports no unpaid amount.
            Select Case impaye
                Case Is > 0
                    Solde = " | Solde créditeur : " & impaye.ToString & " " & devise
                Case Is < 0
                    Solde = " | Solde débiteur : " & impaye.ToString & " " & devise
                Case 0
                    Solde = " | pas d'impayé"
            End Select
        End If
        ' Always overwritten, so the previous search's text is replaced; Affichage then appends
        ' the criteria to it.
        Lab_recherche_recette.Text = "Total des montants payés : " & recette.ToString & " " & devise & Solde

    End Sub

    ''' <summary>
    ''' Only switches visibility. CheckedChanged fires whenever the state changes, including when
    ''' Affichage or TSB_ExportXLS_Click set Checked from code.
    ''' </summary>
    Private Sub Btn_Tableau_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Tableau.CheckedChanged
        Dataensemble.Visible = True
        Chart1.Visible = False
    End Sub

    Private Sub P_format_datagrille(ByVal dts As System.Data.DataSet)
        ' An empty dataset leaves the grid as it was.
        If dts.Tables.Count = 0 Then Exit Sub

        Dim dt0 As DataTable = dts.Tables("jesaispas")

        Dataensemble.AutoResizeColumns()

        ' Définit le style par défaut des cellules de l'en-tête de colonne.
        With Dataensemble.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(Dataensemble.Font, FontStyle.Bold)
        End With

        ''les efface complètement
        ' Détache le DataGridView de sa source de données. 
        Dataensemble.DataSource = Nothing
        ' Unbinding and clearing the columns before rebinding makes the grid build its columns
        ' again from the new table, so the headers set by position below match the new query.
        Dataensemble.DataMember = Nothing

        Dataensemble.Columns.Clear()
        Dataensemble.Rows.Clear()
        ' Binds to the first table; TSB_ExportXLS_Click later reads this DataSource back as the
        ' table to export.
        Dataensemble.DataSource = dts.Tables.Item(0)

        Dataensemble.AllowUserToAddRows = False

        Dataensemble.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
        ''entete du tableau

        Dataensemble.Columns(0).HeaderText = "Nom"
        ' Headers are set by position and expect Genese_SQL's eight columns in select order: name,
        ' TarifConsult, honoraires, solde, payment label, cheque number, consultation date,
        ' ProchSceance. A table with fewer columns makes these lookups throw.
        Dataensemble.Columns(1).HeaderText = "Montant payé"
        Dataensemble.Columns(2).HeaderText = "Honoraires facturés"
        Dataensemble.Columns(3).HeaderText = "Solde"
        Dataensemble.Columns(4).HeaderText = "Mode de paiement"
        Dataensemble.Columns(5).HeaderText = "No chèque"
        Dataensemble.Columns(6).HeaderText = "Date de la séance"
        Dataensemble.Columns(7).HeaderText = "Note de paiement"

        ' Columns 0 to 6 get fixed widths sized to their content, and column 7 alone takes the
        ' remaining width.
        For indexCol As Integer = 0 To 6
            Dataensemble.Columns(indexCol).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells 'on force la largeur minimale des colonnes déjà créée
            Dataensemble.Columns(indexCol).Resizable = DataGridViewTriState.[False] 'et on empeche l'utilisateur de les redimensionner.. on vera avec l'usage si c'est pénible
        Next

        'Pour la colonne 7 - Note.
        Dataensemble.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    Private Sub Btn_Export_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Writes the table as tab-separated text under an .xls name: a blank first line, a header row,
    ''' then one line per data row. False is returned when writing fails.
    ''' </summary>
    Function GenereTableau(ByVal unDataset As DataTable) As Boolean
        ' Fills the lookup used below to give the columns display names.
        Init_Hash_entetebdd()
        SFDLogTraitement.Title = "Choisir un emplacement pour enregistrer le fichier Excel."
        ' The dialog opens in the folder stored in settings, passed through enigma.Decoding.
        SFDLogTraitement.InitialDirectory = enigma.Decoding(My.Settings.CheminAcces)
        SFDLogTraitement.Filter = "Fichiers Excel (*.xls)|*.xls"
        SFDLogTraitement.FilterIndex = 2
        SFDLogTraitement.RestoreDirectory = True
        ' Nothing is written if the dialog is cancelled.
        If SFDLogTraitement.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim strPath As String = SFDLogTraitement.FileName
            Dim x As Integer
            'ajouté le 13/08/17 pour la mise en page plus propre
            Try
                ' False overwrites an existing file. The text is written in the platform's default
                ' encoding.
                Using sw As New System.IO.StreamWriter(strPath, False, System.Text.Encoding.Default)


                    '1 ligne de vide pour marger
                    sw.WriteLine()


                    'Colonnes en headings
                    For Each column As DataColumn In unDataset.Columns
                        ' x starts at 0 and moves with the For Each position, so each header is
                        ' looked up by its own ColumnName. When the lookup gives an empty string,
                        ' the raw column name is kept.
                        Dim colname As String = CStr(Hash_entetebdd(unDataset.Columns(x).ColumnName))
                        If colname = "" Then colname = unDataset.Columns(x).ColumnName
                        ' Every field, the last one included, is followed by a tab, so each line
                        ' ends with a trailing tab.
                        sw.Write(colname & Chr(9))
                        x = x + 1
                    Next
                    sw.WriteLine()


                    'Write rows to excel file
                    Dim i As Integer = 3
                    For Each row As DataRow In unDataset.Rows
                        x = 1
                        For Each column As DataColumn In unDataset.Columns
                            ' Empty values, DBNull included, are written as 0. Other values go
                            ' through CStr, so dates and numbers take the current culture's
                            ' format.
                            If row(column).ToString <> "" Then
                                sw.Write(CStr(row(column)) & Chr(9))
                                x = x + 1
                            Else
                                sw.Write("0" & Chr(9)) 'on force la valeur à zéro sinon, Excel n'affiche qu'un point peu importe le format.
                                x = x + 1
                            End If

                        Next
                        sw.WriteLine()
                        i = i + 1
                    Next

                    sw.Close()
                End Using

            Catch ex As Exception
                ' Any failure, for example a file already open elsewhere, shows a general message
                ' and then the full exception text, and returns False.
                MsgBox("Une erreur est survenue lors de l'exportation Excel. Vérifier la présence de MS Excel et/ou le fichier est peut-être déjà ouvert ailleurs.", MsgBoxStyle.Critical, "Erreur lors de la création du fichier")
                MessageBox.Show(ex.ToString)
                Return False
            End Try

        End If

    End Function 'GenereTableau


    ''' <summary>
    ''' Runs one search: checks the period, resets the export mode, builds and runs the query, then
    ''' refreshes the grid and the labels. An id of 0 means all patients; any other value limits the
    ''' search to that PatientID.
    ''' </summary>
    Private Sub Affichage(ByVal id As Integer)

        'Verifier les dates avant de continuer.
        If Choix_date1.Enabled Then 'careful, c'est en fonction de si les critères de choix de période sont actifs.
            ' Choix_date1 is the end of the period and Choix_date2 the start, so an end earlier
            ' than the start stops the search. The check applies only while the pickers are
            ' enabled.
            If Choix_date1.Value.Date < Choix_date2.Value.Date Then
                MsgBox("Veuillez vérifier vos filtres.", MsgBoxStyle.Exclamation, "Exportation annulée")
                Exit Sub
            End If
        End If

        ' Clearing LivreDeCompte makes a later XLS export use the grid's table rather than the
        ' ledger tables.
        LivreDeCompte = False
        ListeChamps.SetItemChecked(9, True)
        saveMysettings()

        Message.Text = "" 'on vide le contenu de Message

        ' Genese_SQL also resets and fills critere_de_choix, which is appended to the totals label
        ' at the end of this method.
        Sql_Filtre = Genese_SQL(id) 'EXCEPTIONEL AFFICHAGE DIRECTION UN ID
        If Sql_Filtre = "" Then Exit Sub
        ' dts_Filtre is kept at form level; TSB_ExportQIF_Click reads it right after calling this
        ' method.
        dts_Filtre = SQL.connex(Sql_Filtre)
        P_format_datagrille(dts_Filtre)
        Stat_recherche(dts_Filtre)

        'mise a jour des boutons
        TSB_ExportXLS.Enabled = True
        ' Checking Btn_Tableau shows the grid and hides the chart through its CheckedChanged
        ' handler.
        Btn_Tableau.Checked = True
        '*****************


        Lab_recherche_recette.Text &= " | " & critere_de_choix

    End Sub

    ''' <summary>
    ''' Builds only the period part of a WHERE clause: it starts with a space and prefixes each
    ''' condition with "and", so it can follow an existing condition. It appends to critere_de_choix
    ''' without resetting it.
    ''' </summary>
    Private Function MakeWhereSQL() As String

        Dim sql_where As String = " "

        'on commence par l'année
        If TSC_annee.SelectedIndex = 0 Then
            critere_de_choix &= " sur toute la période "
        End If


        ' Any item other than the entries equal to langue.label(448) and langue.label(449) is
        ' taken as a year, and its text is put into the query unquoted.
        If TSC_annee.SelectedItem.ToString <> langue.label(448) And TSC_annee.SelectedItem.ToString <> langue.label(449) Then
            sql_where &= " and year(DateConsult) = " & TSC_annee.SelectedItem.ToString
            critere_de_choix &= " pour " & TSC_annee.SelectedItem.ToString
        End If


        If TSC_annee.SelectedItem.ToString = langue.label(449) Then

            ' Dates are written as year/month/day without zero padding and placed between # marks
            ' in the query.
            Dim chaine_date1 As String = Choix_date1.Value.Year & "/" & Choix_date1.Value.Month & "/" & Choix_date1.Value.Day
            Dim chaine_date2 As String = Choix_date2.Value.Year & "/" & Choix_date2.Value.Month & "/" & Choix_date2.Value.Day


            sql_where &= " and (DateConsult between #" & chaine_date1 & "# and #" & chaine_date2 & "# ) "


            ' The text runs from Choix_date2 to Choix_date1, in day/month/year order.
            critere_de_choix &= "du " & Choix_date2.Value.Day & "/" & Choix_date2.Value.Month & "/" & Choix_date2.Value.Year & " au " & Choix_date1.Value.Day & "/" & Choix_date1.Value.Month & "/" & Choix_date1.Value.Year
        End If

        Return sql_where
    End Function

    ''' <summary>
    ''' Returns the full select for the current filters and rebuilds critere_de_choix alongside it.
    ''' The grid headers and the exported file rely on this column order.
    ''' </summary>
    Private Function Genese_SQL(ByVal id As Integer) As String

        critere_de_choix = " " 'critere_de_choix : on réinitialize à zero

        ''SQL strating point
        Dim sql As String = "select "
        ' solde is computed per row as TarifConsult minus honoraires; the first column is an
        ' unnamed joining of Nom and Prenom.
        sql &= " Nom & ' ' & Prenom,TarifConsult,honoraires, TarifConsult-honoraires as [solde], LibelleTypePaie,NumCheque,DateConsult,ProchSceance"
        sql &= " from PatientNew as P,ConsultationNew as C,TypePaiement as T "
        ' The joins are written as WHERE conditions, so every later filter starts with "and".
        sql &= "where P.patientID = C.patientID and T.TypePaie=C.TypePaie "

        'Pour faire des joli code SQL
        TSB_quibox.Text = CleanText(TSB_quibox.Text)

        If TSB_quibox.Text <> "" Then
            ' Doubling apostrophes keeps the text inside the quoted literal; the input a'b becomes
            ' a''b. The box itself keeps the text after CleanText.
            Dim quibox_SQL As String = Replace(TSB_quibox.Text, "'", "''")  'SQL aime pas l'apostroph ! ça pourrait alterer le requete (J'aime pas ? ).
            ' % on both sides matches the text anywhere in the last name.
            sql &= " and Nom like '%" & quibox_SQL & "%'"
            critere_de_choix &= TSB_quibox.Text
        Else
            critere_de_choix &= "Tous les patients"
        End If

        ' An id of 0 adds no patient condition.
        If id <> 0 Then
            sql &= " and P.PatientID = " & id.ToString 'affiche le patient corespondant à l'id donnée
        End If

        'on commence par l'année
        If TSC_annee.SelectedIndex = 0 Then
            critere_de_choix &= ", toutes les années"
        End If


        If TSC_annee.SelectedItem.ToString <> langue.label(448) And TSC_annee.SelectedItem.ToString <> langue.label(449) Then
            sql &= " and year(DateConsult) = " & TSC_annee.SelectedItem.ToString
            critere_de_choix &= ", sur " & TSC_annee.SelectedItem.ToString
        End If

        'Pour le type de paiement
        If TSComboTypePaiement.SelectedItem.ToString = langue.label(448) Then
            critere_de_choix &= ", tous les modes de paiement"
        Else
            ' The selected label is turned into its TypePaie code by a separate query. Rows(0)
            ' needs the label to exist in TypePaiement.
            Dim sql_tppp As String = "select * from TypePaiement where LibelleTypePaie='" & Replace(TSComboTypePaiement.SelectedItem.ToString, "'", "''") & "'"
            Dim dts_sql_tppp As System.Data.DataSet = Global.VelriNix.SQL.connex(sql_tppp)
            ' The code is compared as quoted text, with apostrophes doubled.
            sql &= " and T.TypePaie = '" & Replace(dts_sql_tppp.Tables(0).Rows(0).Item("TypePaie").ToString, "'", "''") & "'"

            critere_de_choix &= ", mode de Paiement : " & TSComboTypePaiement.SelectedItem.ToString
        End If


        'cas interval d'année
        If TSC_annee.SelectedItem.ToString = langue.label(449) Then

            Dim chaine_date1 As String = Choix_date1.Value.Year & "/" & Choix_date1.Value.Month & "/" & Choix_date1.Value.Day
            Dim chaine_date2 As String = Choix_date2.Value.Year & "/" & Choix_date2.Value.Month & "/" & Choix_date2.Value.Day


            sql &= " and (DateConsult between #" & chaine_date1 & "# and #" & chaine_date2 & "# ) "


            critere_de_choix &= ", du " & Choix_date2.Value.Date.Day & "/" & Choix_date2.Value.Date.Month & "/" & Choix_date2.Value.Date.Year & " au " & Choix_date1.Value.Date.Day & "/" & Choix_date1.Value.Date.Month & "/" & Choix_date1.Value.Date.Year
        End If

        Return sql
    End Function

    ''' <summary>
    ''' The date pickers can be used only while the entry equal to langue.label(449) is selected;
    ''' Affichage checks the period only in that state.
    ''' </summary>
    Private Sub TSC_annee_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSC_annee.SelectedIndexChanged
        If TSC_annee.SelectedItem.ToString <> langue.label(449) Then
            Choix_date1.Enabled = False
            Choix_date2.Enabled = False
        Else
            Choix_date1.Enabled = True
            Choix_date2.Enabled = True
        End If
    End Sub

    Private Sub Btn_Graph_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Graph.CheckedChanged

    End Sub

    ''' <summary>
    ''' Sets the form's caption, labels and tooltips from langue.label entries and blanks the two
    ''' result labels.
    ''' </summary>
    Private Sub displayLabel()
        Text = langue.label(338)

        Label2.Text = langue.label(283)
        Label3.Text = langue.label(284)

        TSB_quibox.ToolTipText = langue.label(287)

        TSL_TypePaiement.Text = langue.label(290)

        Btn_Graph.Text = langue.label(300)
        Btn_Tableau.Text = langue.label(301)


        TSB_ExportXLS.ToolTipText = langue.label(307)
        TSB_ExportQIF.ToolTipText = langue.label(308)

        Lab_recherche_nb.Text = ""
        Lab_recherche_recette.Text = ""


    End Sub

    ''' <summary>
    ''' Hides the chart and SplitContainer1, then runs a search for all patients.
    ''' </summary>
    Private Sub TSB_GoSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_GoSQL.Click
        If Chart1.Visible = True Then Chart1.Visible = False
        SplitContainer1.Visible = False
        Affichage(0)
    End Sub


    ''' <summary>
    ''' Runs the period search used for cheque exports, then writes a remittance document and/or a
    ''' QIF file, depending on settings. On success it stores the end of the period in LastQif, so
    ''' the next export can start on the following day.
    ''' </summary>
    Private Sub TSB_ExportQIF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_ExportQIF.Click
        Dim ValidateExport As Boolean

        'Vérifie que la config est OK avant de lancer les exportations.
        If My.Settings.ExportationQIF = False And My.Settings.ExportationRemise = False Then
            MsgBox("Vous n'avez pas configuré les exportations d'écritures." & vbNewLine & "Utilisez le menu <Options du fichier> pour configurer les exportations de remises de chèques et QIF.", MsgBoxStyle.Exclamation, "Exportations")
            Exit Sub
        End If

        If Chart1.Visible = True Then Chart1.Visible = False

        SplitContainer1.Visible = False
        ' Items 1 to 5 of ListeChamps are checked and items 0, 6, 7 and 8 are cleared; Affichage
        ' then checks item 9 as well.
        ListeChamps.SetItemChecked(0, False)
        ListeChamps.SetItemChecked(1, True)
        ListeChamps.SetItemChecked(2, True)
        ListeChamps.SetItemChecked(3, True)
        ListeChamps.SetItemChecked(4, True)
        ListeChamps.SetItemChecked(5, True)
        ListeChamps.SetItemChecked(6, False)
        ListeChamps.SetItemChecked(7, False)
        ListeChamps.SetItemChecked(8, False)

        ' Genese_SQL then filters on the payment type labelled Chèque.
        TSComboTypePaiement.SelectedItem = "Chèque"

        'Utilise le dernier intervale qui va de la fin du dernier QIF à hier.
        If My.Settings.LastQif.Date.Year = "1970" Or My.Settings.LastQif.Date >= Date.Today Then '=> le premier QIF a été créé ce jour ou ca fait planter quelque part.
            ' Setting index 1 fires TSC_annee_SelectedIndexChanged, which can disable the pickers,
            ' so they are enabled again right after.
            TSC_annee.SelectedIndex = 1
            Choix_date1.Enabled = True 'évite les propositions par défaut.
            Choix_date2.Enabled = True

            If Choix_date1.Value.Date < Choix_date2.Value.Date Then
                MsgBox("Veuillez vérifier vos filtres.", MsgBoxStyle.Exclamation, "Exportation annulée")
                Exit Sub
            End If

            MsgBox(langue.label(457) & " (" & Format(Choix_date2.Value, "Short Date") & " - " & Format(Choix_date1.Value, "Short Date") & " )", MsgBoxStyle.Information, langue.label(458))

        Else
            If MsgBox("J'utilise la dernière période enregistrée (du " & My.Settings.LastQif.Date.AddDays(1) & " à aujourd'hui) ? " & vbNewLine & "Si Non, j'utilise les filtres actuels.", MsgBoxStyle.YesNo, "Période d'exportation") = MsgBoxResult.Yes Then

                'Utilise le dernier intervale qui va de la fin du dernier QIF à hier.
                TSC_annee.SelectedIndex = 1
                Choix_date1.Enabled = True
                Choix_date2.Enabled = True

                ' The start is the day after the last exported end and the end is today. For
                ' example, a LastQif on the 9th gives the 10th through today, so no day is
                ' exported twice.
                Choix_date2.Value = My.Settings.LastQif.Date.AddDays(1)
                Choix_date1.Value = Date.Today

            Else
                'Utilise les filtres actuels.
                TSC_annee.SelectedIndex = 1
                Choix_date1.Enabled = True 'évite les propositions par défaut.
                Choix_date2.Enabled = True


                If MsgBox("L'exportation se fera sur la période sélectionnée : du " & Format(Choix_date2.Value, "Short Date") & " au " & Format(Choix_date1.Value, "Short Date") & " inclu.", vbOKCancel, "Période d'exportation") = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        'Affichage tout ca :
        Affichage(0)

        'Export selon MySetting dans le répertoire par défaut..

        ValidateExport = False

        ' dts_Filtre is the dataset Affichage just filled; an empty result stops before any file
        ' is written.
        If dts_Filtre.Tables(0).Rows.Count = 0 Then
            MsgBox("Il n'y a pas d'écritures à exporter.", MsgBoxStyle.Critical, "Exportation annulée")
        Else
            ' The current reference is shown for confirmation; NewReference is called only after a
            ' successful export.
            If MsgBox("Les écritures à exporter sont-elles correctes ?" & vbNewLine & "Référence utilisée : " & GetReference(), MsgBoxStyle.YesNo, "Validez l'exportation") = MsgBoxResult.No Then Exit Sub

            ' The remittance document is tried only when isWordInstalled is true; otherwise only
            ' the QIF step sets ValidateExport.
            If isWordInstalled Then 'Word Est là ?

                'Exportation en .DocX, une remise de chèques par période.
                If My.Settings.ExportationRemise Then
                    Dim periode As String = Format(Choix_date2.Value, "Short Date") & " au " & Format(Choix_date1.Value, "Short Date")
                    If ClassRemise.editeRemise(dts_Filtre, periode) Then
                        'ok.
                        ValidateExport = True
                    Else
                        MsgBox("La publication de la remise a recontré une erreur.", MsgBoxStyle.Critical, "Erreur Remise")
                        ValidateExport = False

                    End If
                End If
            End If

            'Exportation en .QIF
            If My.Settings.ExportationQIF Then
                ' When both exports are enabled, the QIF result is the last to set ValidateExport.
                If GenereQIF(dts_Filtre) = True Then
                    'ca c'est bien passé ?
                    ValidateExport = True
                Else
                    MsgBox("L'exportation au format .QIF a rencontré une erreur.", MsgBoxStyle.Critical, "Erreur QIF")
                    ValidateExport = False
                End If
            End If

            If ValidateExport Then
                ' LastQif takes the end of the period (Choix_date1); the next run starts the day
                ' after it.
                My.Settings.LastQif = Choix_date1.Value.Date
                My.Settings.Save()

                'Memo pour le sous-menu <Exportation et import>
                SetValue_settings("lastQIF", Choix_date1.Value.Date, "Date de fin") 'on valide les exportations jusqu'au début de ce qui a été exporter.
                ' Both ends of the period are also stored with SetValue_settings and read back for
                ' the tooltip.
                SetValue_settings("lastQIF1", Choix_date2.Value.Date, "Date de début") 'Exemple : du X  au 07/10/2017 pour la montée sur ce QIF.

                TSB_ExportQIF.ToolTipText = "Dernière exportation (CHEQUES) du " & GetValue_settings("lastQIF1") & " au " & GetValue_settings("lastQIF") & " inclue."

                NewReference() 'on incrémente la référence unique
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only for a Yes answer.
    ''' </summary>
    Private Function AskLivre() As Boolean
        Dim reponse As MsgBoxResult = MsgBox(langue.label(459), MsgBoxStyle.YesNo, langue.label(460))
        If reponse = MsgBoxResult.Yes Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Exports without running a new search, reusing the table already bound to the grid or a
    ''' ledger table.
    ''' </summary>
    Private Sub TSB_ExportXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_ExportXLS.Click
        If Chart1.Visible = True Then Chart1.Visible = False

        SplitContainer1.Visible = False
        bilanCA = False
        Btn_Tableau.Checked = True
        Btn_Graph.Checked = False

        ' Affichage clears LivreDeCompte, so after a search the grid's table is exported.
        ' Otherwise the user chooses dtt (Yes) or dtsLivre (No).
        If LivreDeCompte Then
            If AskLivre() Then
                GenereTableau(dtt)
            Else
                GenereTableau(dtsLivre)
            End If
        Else
            GenereTableau(Dataensemble.DataSource)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as TSB_GoSQL_Click: hide the chart and SplitContainer1, then search for all
    ''' patients.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        If Chart1.Visible = True Then Chart1.Visible = False
        SplitContainer1.Visible = False
        Affichage(0)
    End Sub
End Class
