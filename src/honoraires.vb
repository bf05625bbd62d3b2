''' <summary>
''' Shows a patient's consultation fee history in a grid and lets advanced users bulk-correct the
''' underlying consultation records. The shared PATIENT_ID must be set before the form loads, since
''' every query is built from it. On load, Table_updated checks that each of the patient's
''' consultations survives the joins with the payment-type and therapy tables. Then
''' Load_DGV_Honoraires binds the grid, Initialise_DGV formats it and Calcul_balance writes the
''' balance message. Each correction menu writes to consultationnew and then reloads through the
''' same path, or asks the user to reopen the tab.
''' </summary>
Public Class honoraires
    ''' <summary>
    ''' Patient whose consultations every query of this form reads or updates. It is shared, so all
    ''' instances and the shared Patient_Exist see the same value.
    ''' </summary>
    Public Shared PATIENT_ID As Integer

    'Cette fonction est exécutée pour renvoyer FALSE si le patient n'a pas encore de consultation
    Public Shared Function Patient_Exist() As Boolean
        Try
            ' A count of zero means there are no consultations. Any exception, such as a failed
            ' query, is also reported as False rather than raised.
            If SQL.read("select count(*) from consultationnew where patientid=" & PATIENT_ID) = 0 Then Return False
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The window title is built from the patient's name, concatenated in SQL as nom, a space, then
    ''' prenom.
    ''' </summary>
    Private Sub honoraires_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Renommage de l'onglet
        Me.Text = "Honoraires de " & SQL.read("select nom+' '+prenom from patientNew where patientid=" & PATIENT_ID)

        'activation des fonctionnalités avancées
        If AdvancedUser Then
            DGV_honoraires.ContextMenuStrip = ContextMenuStrip1
            ToolStripProgressBar1.Visible = True

        Else
            DGV_honoraires.ContextMenuStrip = Nothing
            ToolStripProgressBar1.Visible = False
        End If

        ' When the check fails, ordinary users see the warning and the grid stays empty. Advanced
        ' users get past the warning and still load the grid, so they can fix the records through
        ' the context menu.
        If Not Table_updated() Then
            MsgBox("Vous devez mettre les nouveaux champs à jour pour utiliser cette fonctionnalité.", vbExclamation, "La base n'est pas à jour")
            If Not AdvancedUser Then Exit Sub

        End If


        'Remplissage du datagridview
        Load_DGV_Honoraires()
    End Sub

    'Historique des honoraires : remplissage du DGV
    Private Sub Load_DGV_Honoraires()

        ' Column order matters: Initialise_DGV titles columns 0 to 6 by position. Column 5 is the
        ' amount paid minus the fee, for example 60 paid against a 45 fee shows 15. Inner joins
        ' drop any consultation whose payment type or therapy has no match.
        Dim sql_honoraires As String = "select c.dateconsult, label_therapie, c.honoraires, tarifconsult, LibelleTypePaie, tarifconsult-c.honoraires, CodeBanque from consultationnew as C, TypePaiement as T, therapie as H " _
            & " where patientid=" & PATIENT_ID.ToString & " and C.typepaie=T.typepaie and C.typeconsultation=h.idx order by c.dateconsult desc"

        Dim dataset_honoraires As DataSet = SQL.connex(sql_honoraires)
        DGV_honoraires.DataSource = dataset_honoraires.Tables(0)


        ' Formatting must follow the binding, because the columns only exist once the DataSource
        ' is set.
        Initialise_DGV()
        ' The balance comes from a separate call, not from summing the grid column.
        Calcul_balance()

    End Sub

    'Formatage du datagridview
    Private Sub Initialise_DGV()
        'Mise en forme par défaut des cellules
        Dim default_style As New DataGridViewCellStyle
        With default_style
            .BackColor = Color.Beige
            .ForeColor = Color.Brown
            .Font = New Font("Verdana", 8)
        End With

        'Mise en forme du datagridView
        With DGV_honoraires
            .BackColor = Color.Navy
            .ForeColor = Color.Black
            ' Only alternating rows get the beige/brown style; the other rows keep the grid
            ' defaults.
            .AlternatingRowsDefaultCellStyle = default_style
            .Font = New Font("Verdana", 8)
            .EditMode = DataGridViewEditMode.EditOnEnter
            .ColumnHeadersVisible = True
            .RowHeadersVisible = False
            .Columns(0).ReadOnly = True
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Raised
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            'La mise en forme doit se renseigner après le remplissage du DGV
            .Columns(0).HeaderText = "Date de la séance"
            .Columns(1).HeaderText = "Type de consultation"
            .Columns(2).HeaderText = "Honoraires"
            .Columns(3).HeaderText = "Montant réglé"
            .Columns(4).HeaderText = "Type de paiement"
            .Columns(5).HeaderText = "Balance"
            .Columns(6).HeaderText = "Absence(s)"
        End With

        'Renommage (Vrai/Faux) en (OUI/-)
        For i = 0 To DGV_honoraires.RowCount - 1
            If DGV_honoraires.Rows(i).Cells(6).Value.ToString = "True" Then
                DGV_honoraires.Rows(i).Cells(6).Value = "OUI"
            Else
                DGV_honoraires.Rows(i).Cells(6).Value = "-"
            End If

        Next


    End Sub

    'La fonction doit renvoyer TRUE si la table à jour
    Private Function Table_updated() As Boolean
        ' The status label is reset here, and each outcome below appends its own message after the
        ' separator.
        StatusLbl.Text = "| "
        StatusLbl.ToolTipText = ""

        Try

            'Copie de la table 
            Dim nbr As Integer = SQL.read("select count(*) from consultationnew where patientid=" & PATIENT_ID.ToString)

            ' Same joined query as the grid. If any consultation has a payment type or therapy
            ' index with no match, for example a typeconsultation of 0, the join returns fewer
            ' rows than nbr.
            Dim compare_Table As DataSet = SQL.connex("select c.dateconsult, label_therapie, c.honoraires, tarifconsult, LibelleTypePaie, tarifconsult-c.honoraires, CodeBanque from consultationnew as C, TypePaiement as T, therapie as H " _
            & " where patientid=" & PATIENT_ID.ToString & " and C.typepaie=T.typepaie and C.typeconsultation=h.idx order by c.dateconsult desc")

            'Il ne doit pas y avoir de consultation impayée pour les consultations
            'Si le montant dans la colonne typepaie = 'NP' et que son tarifconsult est supérieur à 0
            If StringToInteger(SQL.read("select sum(tarifconsult) from consultationnew where typepaie='NP' and patientid=" & PATIENT_ID.ToString)) <> 0 Then
                StatusLbl.Text &= "Il existe des consultations IMPAYEES non nulles !"
                Return False

            End If


            ' Example: 12 consultations with 2 pointing to a missing therapy gives 12 against 10
            ' joined rows, so the database is reported as not adapted.
            If nbr <> compare_Table.Tables(0).Rows.Count Then

                StatusLbl.Text &= "La bdd n'a pas été adapatée à la version 8."

                If AdvancedUser Then
                    log("{Table_updated} requete : select c.dateconsult, label_therapie, c.honoraires, tarifconsult, LibelleTypePaie, tarifconsult-c.honoraires, CodeBanque from consultationnew as C, TypePaiement as T, therapie as H " _
                    & " where patientid=" & PATIENT_ID.ToString & " and C.typepaie=T.typepaie and C.typeconsultation=h.idx order by c.dateconsult desc")
                    log("{Table_updated} cette erreur se produit lorsque l'utilisateur clique sur Honoraires et qu'il existe des types de consultations = 0 et renvoie l'erreur : la base doit être mise à jour.")
                End If

                Return False
            End If
            ' Reached only when there are no non-zero 'NP' amounts and no consultation is lost by
            ' the joins.
            StatusLbl.Text &= nbr.ToString & " consultations."
            Return True

        Catch ex As Exception
            log("Une erreur dans Table_updated : " & ex.Message)
            Return False
        End Try
    End Function

    Private Sub Calcul_balance()
        'On calcule le montant réglé total moins le montant dû
        Dim balance As Integer = SQL.balance(PATIENT_ID, "and 1")

        Dim message As String = ""

        Select Case balance

            Case Is > 0
                message = "Vous devez " & balance.ToString & devise & " au patient."
            Case Is < 0
                message = "Le patient vous doit " & Math.Abs(balance).ToString & devise
            Case Is = 0
                message = "La balance est équilibrée."

        End Select

        ToolStripStatusLabel_balance.Text = message

    End Sub

    'Fonctions pour la correction avancée
    Private Function typeconsultation_default(ByVal id As Integer) As Integer
        Try
            Return SQL.read("select therapie from patientnew where PatientID=" & id)
        Catch ex As Exception
            Return "0"
        End Try
    End Function
    ''' <summary>
    ''' Reads the fee of therapy idx, falling back to 0 on any exception. A 0 here is treated as
    ''' "fees not set" by update_tableConsultation.
    ''' </summary>
    Private Function gethonoraire_default(ByVal idx As Integer) As Integer

        Try
            Return SQL.read("select honoraires from therapie where idx=" & idx.ToString)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Sub ModifierLaCaseHonoraireDeLaSélecionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModifierLaCaseHonoraireDeLaSélecionToolStripMenuItem.Click

        'Si aucun patient n'a été choisi
        If DGV_honoraires.SelectedRows.Count = 0 Then Exit Sub

        ' Cancel returns an empty string, which is handled like unparsable text.
        Dim newhonoraire As String = InputBox("Veuillez saisir les honoraires à affecter aux séances sélectionnées :", "Modification des honoraires de la sélection", "0")
        Dim montant As Double

        ' Parsing uses the current culture, but the value is written with the invariant culture.
        ' French input "45,5" therefore parses to 45.5 and reaches the SQL as "45.5".
        If newhonoraire.Length = 0 OrElse Not Double.TryParse(newhonoraire, montant) Then
            MsgBox("Opération annulée.", vbInformation, "Mise à jour de la sélection")

        Else
            'On ajoute le sablier
            Cursor = Cursors.WaitCursor

            'progress bar initialisation
            ToolStripProgressBar1.Minimum = 0
            ' The maximum equals the number of selected rows and each row adds 1, so the bar ends
            ' full.
            ToolStripProgressBar1.Maximum = DGV_honoraires.SelectedRows.Count
            ToolStripProgressBar1.Value = 0

            For Each seance As DataGridViewRow In DGV_honoraires.SelectedRows

                ToolStripProgressBar1.Value += 1

                Dim fichier_date_temp As Date = seance.Cells(0).Value
                Console.WriteLine("Heure de la Date dans le fichier : " & fichier_date_temp.Hour.ToString)
                ' The date is rebuilt as year-month-day with no time and no zero padding, for the
                ' # date literal. Rows are matched only by patient and that literal, so every
                ' consultation of this patient it matches gets the new fee.
                Dim date_cell As String = fichier_date_temp.Year & "-" & fichier_date_temp.Month & "-" & fichier_date_temp.Day

                Dim sql_query As String = "update consultationnew set honoraires=" & montant.ToString(System.Globalization.CultureInfo.InvariantCulture) & " where patientid=" & PATIENT_ID & " and dateconsult=#" & date_cell & "#"

                ' A failed update is only logged, and the loop continues with the remaining rows.
                If Not SQL.connex_Action(sql_query) Then
                    log("erreur : " & sql_query)
                End If
            Next

            ' Reloading rebinds the grid and recomputes the balance, so the selection is lost.
            Load_DGV_Honoraires()

            'On supprime le sablier
            ToolStripProgressBar1.Value = 0
            Cursor = Cursors.Default
        End If

    End Sub

    Private Sub EquilibrerLaBalanceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EquilibrerLaBalanceToolStripMenuItem.Click
        'Si aucun patient n'a été choisi
        If DGV_honoraires.SelectedRows.Count = 0 Then Exit Sub

        'On ajoute le sablier
        Cursor = Cursors.WaitCursor

        'progress bar initialisation
        ToolStripProgressBar1.Minimum = 0
        ToolStripProgressBar1.Maximum = DGV_honoraires.SelectedRows.Count
        ToolStripProgressBar1.Value = 0

        ' Sets each selected session's fee equal to its amount paid, so its balance column becomes
        ' 0. Example: paid 60 against a fee of 45 gives a fee of 60 and a balance of 0.
        For Each seance As DataGridViewRow In DGV_honoraires.SelectedRows

            ToolStripProgressBar1.Value += 1

            Dim fichier_date_temp As Date = seance.Cells(0).Value

            Dim date_cell As String = fichier_date_temp.Year & "-" & fichier_date_temp.Month & "-" & fichier_date_temp.Day

            ' The amount paid is read back from the database by patient and date, not taken from
            ' the grid cell.
            Dim newhonoraire As Integer = SQL.read("select tarifconsult from consultationnew where patientid=" & PATIENT_ID & " and dateconsult=#" & date_cell & "#")

            Dim sql_query As String = "update consultationnew set honoraires=" & newhonoraire & " where patientid=" & PATIENT_ID & " and dateconsult=#" & date_cell & "#"

            If Not SQL.connex_Action(sql_query) Then
                log("erreur : " & sql_query)
            End If
        Next

        Load_DGV_Honoraires()

        'On supprime le sablier
        ToolStripProgressBar1.Value = 0
        Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Lists consultations of all patients, not only PATIENT_ID, whose typeconsultation is null.
    ''' The grid is rebound without Initialise_DGV, so column titles are the raw query names.
    ''' </summary>
    Private Sub DeveloppementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeveloppementToolStripMenuItem.Click
        'Requete
        Dim sql_honoraires As String = "select patientNew.nom & ' ' & patientnew.prenom, * from (consultationnew inner join patientnew on consultationnew.patientid=patientnew.patientid) " _
            & "where typeconsultation is null"

        Dim dataset_honoraires As DataSet = SQL.connex(sql_honoraires)

        'Remplissage du datagridview
        DGV_honoraires.DataSource = Nothing

        If dataset_honoraires.Tables.Count = 0 Then
            MsgBox("Il n'y a pas de réponse")
            Exit Sub
        Else
            StatusLbl.Text = "Nombre de réponse : " & dataset_honoraires.Tables(0).Rows.Count.ToString
            DGV_honoraires.DataSource = dataset_honoraires.Tables(0)
        End If

        'Si aucune ligne n'est sélectionnée
        If DGV_honoraires.SelectedRows.Count = 0 Then
            MsgBox("Il n'y a rien à corriger.", vbInformation, "Correction avancée")
            Exit Sub
        Else
            'supprimer sélection
            If MsgBox("Souhaitez vous supprimer ces consultations ? ", MsgBoxStyle.YesNo, "Suppression !") = MsgBoxResult.Yes Then
                ' The delete is not limited to the displayed rows or to this patient. It removes
                ' every consultation with a null typeconsultation.
                If SQL.connex_Action("DELETE * from consultationnew where typeconsultation is null") Then
                    MsgBox("Les consultations ont été supprimées avec succès !")
                Else
                    MsgBox("La requête de suppresion n'a pas été effectuée", MsgBoxStyle.Critical, "Echec suppresion")
                End If

            End If
        End If

    End Sub

    Private Sub VérificationAvecBddVerif8ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VérificationAvecBddVerif8ToolStripMenuItem.Click
        ' Displays BddVerif.version8 as text, without acting on it.
        Dim message As String = "Le check BddVerif.version8 a retourné la réponse : " & BddVerif.version8.ToString
        MsgBox(message, vbInformation, "Verif8")
    End Sub

    Private Sub MiseÀJourDesConsultationsDeCePatientToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MiseÀJourDesConsultationsDeCePatientToolStripMenuItem.Click
        If update_tableConsultation() Then
            MsgBox("La mise à jour a été effectuée avec succès !", vbInformation, "Mise à jour réussie")

        Else : MsgBox("La mise à jour n'a pas été effectuée.", vbCritical, "Echec de la mise à jour")

        End If

    End Sub

    ''' <summary>
    ''' Backfills this patient's consultations: typeconsultation 0 gets the patient's default
    ''' therapy, and fee 0 gets that therapy's fee. Non-zero 'NP' amounts are zeroed once the user
    ''' confirms, and the 'NO'/'Aucun' payment type is ensured. Any exception sets the error status,
    ''' is logged and returns False.
    ''' </summary>
    Private Function update_tableConsultation() As Boolean

        Try

            Dim i As Integer = 0
            Dim dataset_consultation As DataSet = SQL.connex("select dateconsult, typeconsultation, honoraires from consultationnew where patientid=" & PATIENT_ID.ToString)

            'Progress bar
            ToolStripProgressBar1.Minimum = 0
            ToolStripProgressBar1.Maximum = dataset_consultation.Tables(0).Rows.Count
            ToolStripProgressBar1.Value = 0


            ' The defaults are read once and applied to every row below.
            Dim id_default As Integer = typeconsultation_default(PATIENT_ID)

            Dim hono_default As Integer = gethonoraire_default(id_default)
            ' Only a Yes answer opens the help and aborts. A No answer continues with a default
            ' fee of 0.
            If hono_default = 0 Then
                Dim reponse As MsgBoxResult = MsgBox("Vos honoraires ne sont pas à jour. Souhaitez vous consulter l'aide à ce sujet ?", MsgBoxStyle.YesNo, "Aide")

                If reponse = MsgBoxResult.Yes Then

                    Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "honoraires")
                    Return False

                End If

            End If

            ' Example: default therapy 3 with a fee of 50 turns a row with typeconsultation 0 and
            ' fee 0 into therapy 3 and fee 50. The fee is not filled on rows whose payment type is
            ' 'NO'.
            For i = 0 To dataset_consultation.Tables(0).Rows.Count - 1
                'progress bar value + 1
                ToolStripProgressBar1.Value += 1

                ' The DataRow value goes through its text to a Date, then is rebuilt as a
                ' time-free literal for the updates.
                Dim fichier_date_temp As Date = dataset_consultation.Tables(0).Rows(i).Item(0).ToString
                Dim date_cell As String = fichier_date_temp.Year & "-" & fichier_date_temp.Month & "-" & fichier_date_temp.Day

                'selection id & honoraires
                If StringToInteger(dataset_consultation.Tables(0).Rows(i).Item(1).ToString) = 0 Then SQL.connex_Action("update consultationnew set typeconsultation=" & id_default.ToString & " where patientid=" & PATIENT_ID.ToString & " and dateconsult =#" & date_cell & "#")
                If StringToInteger(dataset_consultation.Tables(0).Rows(i).Item(2).ToString) = 0 Then SQL.connex_Action("update consultationnew set honoraires=" & hono_default.ToString & " where patientid=" & PATIENT_ID.ToString & " and dateconsult =#" & date_cell & "# and typepaie<>'NO'")

            Next

            If StringToInteger(SQL.read("select sum(tarifconsult) from consultationnew where typepaie='NP' and patientid=" & PATIENT_ID.ToString)) <> 0 Then
                Dim choix As MsgBoxResult = MsgBox("IMPORTANT : Le montant réglé pour les séances notées <impayés> de ce patient va être ramené à 0" & devise & " si vous continuez", MsgBoxStyle.OkCancel, "Mise à jour des impayés")
                ' OK sets the amount paid to 0 on every 'NP' row of this patient. Cancel instead
                ' shows only those rows in the grid and returns False, skipping the payment-type
                ' step.
                If choix = MsgBoxResult.Ok Then
                    SQL.connex_Action("update consultationnew set tarifconsult=0 where typepaie='NP' and patientid=" & PATIENT_ID.ToString)
                Else

                    'update DGV des honoraires
                    Dim sql_honoraires_NP As String = "select c.dateconsult, label_therapie, c.honoraires, tarifconsult, LibelleTypePaie, tarifconsult-c.honoraires, CodeBanque from consultationnew as C, TypePaiement as T, therapie as H " _
            & " where patientid=" & PATIENT_ID.ToString & " and c.typepaie='NP' and C.typepaie=T.typepaie and C.typeconsultation=h.idx order by c.dateconsult desc"

                    Dim dataset_honoraires As DataSet = SQL.connex(sql_honoraires_NP)
                    DGV_honoraires.DataSource = dataset_honoraires.Tables(0)

                    Initialise_DGV()

                    Return False
                End If

            End If
            Me.StatusLbl.Text &= " | Mise à jour effectuée"

            ' This step runs only after the consultation updates. Its failure makes the whole
            ' update report False, even though the rows are already changed.
            If Not update_modePaiement() Then
                MsgBox("L'ajout d'un nouveau mode de paiement <aucun> a échoué.", vbCritical, "Information")
                Return False
            End If

            ' The grid is not reloaded here, which is why the tab has to be reopened.
            MsgBox("Pour que les modifications soient prises en compte, vous devez fermer puis rouvrir l'onglet correspondant.", vbExclamation, "Information")
            Return True


        Catch ex As Exception
            Me.StatusLbl.Text &= " | Erreur !"
            log("Erreur dans la mises à jour de ConsultationNew : " & ex.Message)
            Return False
        End Try

    End Function

    Private Function update_modePaiement() As Boolean
        Try
            '--------------------------------------------------
            'Mise à jour de la table TypePaie (nouveau type : AUCUN) - (relatif à la version 8)
            Dim acces As String = SQL.read("select TypePaie from TypePaiement where LibelleTypePaie='Aucun'")
            If acces = "NO" Then
                Return True
            End If

            ' Runs when 'Aucun' is missing or stored under another code. The result of
            ' connex_Action becomes the function's result.
            If SQL.connex_Action("Insert into typepaiement (TypePaie, LibelleTypePaie) SELECT 'NO','Aucun'") Then
                'Si l'action sql s'est effectuée
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            log("Erreur lors de la mise à jour du mode de paiement <aucun> : " & ex.Message)
            Return False
        End Try

    End Function
End Class
