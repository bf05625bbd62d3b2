' Builds the report views of the `ensemble` form. The payment ledger handler sums each patient's
' consultations by payment type into `dtsLivre` and checks each row for coherence. It also
' rebuilds the per-consultation table `dtt`. Other handlers list patients, list new patients by
' date of first consultation, and open a patient's file on double-click. The statistics handlers
' fill a year combo and call `Statistiques`, `Stats_general` or the shared `stats_DSM`, which
' reaches this form through `My.Forms.ensemble` and reads `ComboBoxStatAn`, so that combo should
' be filled first. Form fields such as `lastWhere`, `LoadedLivreCompte`, `dtsLivre`, the running
' totals and `critere_de_choix` carry state between handlers.
Imports VB = Microsoft.VisualBasic

Partial Public Class ensemble
    Inherits System.Windows.Forms.Form

    'Déclaraction intiale de toutes les variables statistiques

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        ' The per-patient work issues several queries for every patient, so the user must confirm
        ' first; Cancel returns before any control or field is touched.
        Dim answer As MsgBoxResult = MsgBox("Cette fonction va calculer, pour chaque patient, le détail des encaissements." & vbCrLf & _
                                                   "Cela peut prendre un peu de temps, souhaitez vous continuer ?", MsgBoxStyle.OkCancel, "Résumé des encaissements")

        If answer = MsgBoxResult.Cancel Then

            Exit Sub
        End If
        ' Hides the chart and the statistics split panel so that the ledger grid is the visible
        ' view.
        If Chart1.Visible Then
            Chart1.Visible = False
        End If

        SplitContainer1.Visible = False
        Cursor.Current = Cursors.WaitCursor
        ToolStripProgressBar1.Minimum = 0
        ToolStripProgressBar1.Maximum = 100
        ToolStripProgressBar1.Value = 0
        Lab_recherche_nb.Text = ""
        Lab_recherche_recette.Text = "Création du tableau de recettes"
        ToolStripProgressBar1.Visible = True
        Dim verif As Boolean

        verif = True
        Dim dtsT, dtsP, dtsI, dtsL As DataSet

        Dim Total_CA_Absent As String = ""

        Dim periconsult As String = ""
        Dim vide As Boolean = False

        ' Cleared before `MakeWhereSQL` runs; on success its contents become the text of
        ' `Lab_recherche_recette`.
        critere_de_choix = ""

        Dataensemble.AutoResizeColumns()
        LivreDeCompte = True
        ' `HDR` refers to the grid's own header style object, so changing its properties restyles
        ' the grid; setting it to Nothing afterwards only drops the local reference.
        Dim HDR As DataGridViewCellStyle = Dataensemble.ColumnHeadersDefaultCellStyle
        HDR.BackColor = Color.Navy
        HDR.ForeColor = Color.White
        HDR.Font = New Font(Dataensemble.Font, FontStyle.Bold)
        HDR = Nothing
        Dataensemble.DataSource = Nothing
        Dataensemble.DataMember = Nothing

        Dim I As Integer
        Dim J As Integer

        Dim nom As String
        Dim CH, ES, NP, CB, AU, VB, PP, CPAM As String
        Dim INT_CH, INT_ES, INT_NP, INT_CB, INT_AU, INT_VB, INT_PP, INT_CPAM As Integer
        Dim ON_vérifie, line As String
        Dim total_ligne As String
        Dim intdevis As Integer

        Dim clause As String

        ' The clause is pasted after "WHERE 1 " and after "PatientID=<id>" in every subquery, so
        ' to give valid SQL it must be empty or start with a connector such as "and".
        clause = MakeWhereSQL()

        ' If the filter is the same as the previous run, `dtsLivre` and the totals are reused as
        ' they are and the per-patient loop is skipped; only `dtt` below is rebuilt on every run.
        If clause = lastWhere Then
            LoadedLivreCompte = True
        Else
            lastWhere = clause
            LoadedLivreCompte = False
        End If

        If Not LoadedLivreCompte Then
            ' The table is cleared only when it is rebuilt. The totals below are reset at the same
            ' time, so on a cached run the old totals still match the old rows and drive column
            ' visibility consistently.
            dtsLivre.Clear()


            totalCH = 0
            totalES = 0
            totalNP = 0
            totalAU = 0
            totalVB = 0
            totalPP = 0
            totalCB = 0
            totalCPAM = 0

            total = 0
            totalFisc = 0
            Try
                ' Returns one row per patient who has at least one consultation matching the
                ' filter; each row drives one ledger line.
                dtsP = SQL.connex("SELECT PatientID From ConsultationNew WHERE 1 " & clause & " GROUP BY PatientID")

                ToolStripProgressBar1.Minimum = 0
                ToolStripProgressBar1.Maximum = dtsP.Tables(0).Rows.Count
                ToolStripProgressBar1.Value = 0
                Dim li As Integer = 0
                For Each rowdev As DataRow In dtsP.Tables(0).Rows
                    li += 1
                    ToolStripProgressBar1.Value = li
                    Try
                        ' Result columns by index: 0 PatientID, 1 CH, 2 ES, 3 all payment types, 4
                        ' NP, 5 AU, 6 CB, 7 VB, 8 PP, 9 CP. The outer query returns one identical
                        ' row per matching consultation, and only row 0 is read. A type with no
                        ' consultations gives a NULL sum, which `ToString` turns into "" and the
                        ' checks below treat as 0.
                        dtsI = SQL.connex("SELECT PatientID, (SELECT sum(TarifConsult) FROM ConsultationNew WHERE (TypePaie='CH') and PatientID=" & rowdev(0).ToString & clause & _
                                          "), (SELECT sum(TarifConsult) FROM ConsultationNew WHERE TypePaie='ES' and PatientID=" & rowdev(0).ToString & clause & _
                                          "), (SELECT sum(TarifConsult) FROM ConsultationNew WHERE PatientID=" & rowdev(0).ToString & clause & _
                                          "), (SELECT sum(TarifConsult) FROM ConsultationNew WHERE TypePaie='NP' and PatientID=" & rowdev(0).ToString & clause & _
                                          "), (SELECT sum(TarifConsult) FROM ConsultationNew WHERE TypePaie='AU' and PatientID=" & rowdev(0).ToString & clause & _
                                          "),(SELECT sum(TarifConsult) FROM ConsultationNew WHERE (TypePaie='CB') and PatientID=" & rowdev(0).ToString & clause & _
                                          "), (SELECT sum(TarifConsult) FROM ConsultationNew WHERE (TypePaie='VB') and PatientID=" & rowdev(0).ToString & clause & _
                                          "), (SELECT sum(TarifConsult) FROM ConsultationNew WHERE (TypePaie='PP') and PatientID=" & rowdev(0).ToString & clause & _
                                          "), (SELECT sum(TarifConsult) FROM ConsultationNew WHERE (TypePaie='CP') and PatientID=" & rowdev(0).ToString & clause & _
                                          ") FROM ConsultationNew WHERE PatientID=" & rowdev(0).ToString & clause)

                        Dim nbrConsult As Integer = SQL.read("select count(*) from consultationnew where patientID=" & rowdev(0).ToString)

                        ' Récupération des valeurs intermédiaires de la condition
                        Try
                            dtsL = SQL.connex("SELECT PatientNew.Nom, PatientNew.Prenom FROM PatientNew WHERE PatientID=" & rowdev(0).ToString)
                            nom = dtsL.Tables(0).Rows(0).Item(0).ToString & " " & dtsL.Tables(0).Rows(0).Item(1).ToString
                            NomPrenomID.Rows.Add(rowdev(0).ToString, nom)

                            ' Column 4 is not read here: NP is taken from `SQL.balance` for this
                            ' patient and filter instead. CPAM is read from the 'CP' sum in column
                            ' 9.
                            ES = dtsI.Tables(0).Rows(0).Item(2).ToString
                            CH = dtsI.Tables(0).Rows(0).Item(1).ToString
                            total_ligne = dtsI.Tables(0).Rows(0).Item(3).ToString
                            NP = SQL.balance(CInt(rowdev(0).ToString), clause).ToString
                            AU = dtsI.Tables(0).Rows(0).Item(5).ToString
                            CB = dtsI.Tables(0).Rows(0).Item(6).ToString
                            VB = dtsI.Tables(0).Rows(0).Item(7).ToString
                            PP = dtsI.Tables(0).Rows(0).Item(8).ToString
                            CPAM = dtsI.Tables(0).Rows(0).Item(9).ToString

                            ' An empty string means a NULL sum and becomes 0. `CInt` rounds any
                            ' fractional sum, so the ledger works in whole units.
                            If CH <> "" Then INT_CH = CInt(CH) Else INT_CH = 0
                            If ES <> "" Then INT_ES = CInt(ES) Else INT_ES = 0
                            If total_ligne <> "" Then intdevis = CInt(total_ligne) Else intdevis = 0
                            If NP <> "" Then INT_NP = CInt(NP) Else INT_NP = 0
                            If AU <> "" Then INT_AU = CInt(AU) Else INT_AU = 0
                            If VB <> "" Then INT_VB = CInt(VB) Else INT_VB = 0
                            If PP <> "" Then INT_PP = CInt(PP) Else INT_PP = 0
                            If CB <> "" Then INT_CB = CInt(CB) Else INT_CB = 0
                            If CPAM <> "" Then INT_CPAM = CInt(CPAM) Else INT_CPAM = 0

                            ' These running totals feed the CA label and decide which payment
                            ' columns stay visible.
                            totalCH += INT_CH
                            totalES += INT_ES
                            totalNP += INT_NP
                            totalAU += INT_AU
                            totalVB += INT_VB
                            totalPP += INT_PP
                            totalCB += INT_CB
                            totalCPAM += INT_CPAM

                            ' The row is coherent only when the all-types sum equals
                            ' CH+ES+CB+VB+PP+AU+CPAM, with NP excluded. Example: CH 60 and CB 40
                            ' with a total of 100 is coherent. An extra 20 under a type outside
                            ' those seven raises the total to 120 and marks the row INCOHERENT,
                            ' which also sets `verif` for the warning at the end.
                            If intdevis <> INT_CH + INT_ES + INT_CB + INT_VB + INT_PP + INT_AU + INT_CPAM Then ON_vérifie = " INCOHERENT !! " : verif = False Else ON_vérifie = " COHERENT "
                            ' The CA adds up every payment type, NP and any other type included.
                            total += intdevis
                            ' Only an incoherent row gets the X that the closing message asks to look for.
                            line = If(ON_vérifie = " COHERENT ", "", " X ")
                            dtsLivre.Rows.Add(nom, INT_CH, INT_CB, INT_VB, INT_PP, INT_AU, INT_ES, INT_CPAM, intdevis, INT_NP, ON_vérifie, line)
                        Catch ex As Exception
                            ' A patient whose name lookup or value conversion fails is left out of
                            ' the ledger, and `vide` switches the final label to the error
                            ' message.
                            log("On crée le DataTable : " & ex.Message)
                            vide = True
                        End Try
                    Catch ex As Exception
                        log("On récupère les données du patient ID : " & ex.Message)
                        vide = True
                    End Try
                Next

            Catch ex As Exception
                log("On récupère les ID des patients concernés par les filtres : " & ex.Message)
                vide = True
            End Try
        End If

        ' Unlike the ledger, this list is rebuilt on every run. It holds one row per non-NP
        ' consultation matching the filter, in ascending date order.
        dtsT = SQL.connex("SELECT PatientID, DateConsult, TarifConsult, TypePaie, NumCheque FROM ConsultationNew Where 1 " & clause & " and TypePaie <> 'NP' ORDER BY DateConsult ASC")

        Lab_recherche_nb.Text = "Génère le livre de compte"

        ToolStripProgressBar1.Value = 0
        ' The value runs from 0 to Count−1, so the bar stops one step short of full before it is
        ' hidden.
        ToolStripProgressBar1.Maximum = dtsT.Tables(0).Rows.Count
        dtt.Clear()
        For I = 0 To dtsT.Tables(0).Rows.Count - 1
            ToolStripProgressBar1.Value = I
            ' Runs one name lookup per consultation; row 0 is read directly, so a PatientID with
            ' no PatientNew row throws outside any Try.
            dtsL = SQL.connex("SELECT PatientNew.Nom, PatientNew.Prenom FROM PatientNew WHERE PatientID=" & dtsT.Tables(0).Rows(I).Item(0).ToString)
            nom = dtsL.Tables(0).Rows(0).Item(0).ToString & " " & dtsL.Tables(0).Rows(0).Item(1).ToString

            If dtsT.Tables(0).Rows(I).Item(2).ToString <> "" Then J = CInt(dtsT.Tables(0).Rows(I).Item(2).ToString) Else J = 0
            ' `dtt` row layout: name, consultation date as text, amount as an integer, payment
            ' type, cheque number.
            dtt.Rows.Add(nom, dtsT.Tables(0).Rows(I).Item(1).ToString, J, dtsT.Tables(0).Rows(I).Item(3).ToString, dtsT.Tables(0).Rows(I).Item(4).ToString)
        Next

        Try
            Dataensemble.DataSource = dtsLivre

            Dataensemble.Visible = True

            ' A payment type with a zero total over the whole filter has its column hidden. For
            ' example, with no card payments `totalCB` is 0 and column 2 disappears.
            If totalCH = 0 Then Dataensemble.Columns(1).Visible = False
            If totalCB = 0 Then Dataensemble.Columns(2).Visible = False
            If totalVB = 0 Then Dataensemble.Columns(3).Visible = False
            If totalPP = 0 Then Dataensemble.Columns(4).Visible = False
            If totalAU = 0 Then Dataensemble.Columns(5).Visible = False
            If totalES = 0 Then Dataensemble.Columns(6).Visible = False
            If totalNP = 0 Then Dataensemble.Columns(9).Visible = False
            If totalCPAM = 0 Then Dataensemble.Columns(7).Visible = False
            ' The status text column is always hidden, so users find incoherent rows through the X
            ' in column 11, as the closing message says.
            Dataensemble.Columns(10).Visible = False
            Dataensemble.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Dataensemble.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            ' A single failed patient or query is enough to show the error label, even though the
            ' grid still shows every row that succeeded.
            If vide = False Then
                ToolStripProgressBar1.Visible = False
                Dim totalencaisse As Integer = totalCB + totalCH + totalVB + totalCPAM
                ' The patient count is the number of ledger rows, that is, the patients that were
                ' added successfully.
                Lab_recherche_nb.Text = ("[Patients : " & dtsLivre.Rows.Count.ToString & " | CA : " & total.ToString & " " & devise & " ]")
                Lab_recherche_recette.Text = (critere_de_choix)

            Else
                ToolStripProgressBar1.Visible = False
                Lab_recherche_recette.Text = ("Une erreur est survenue")
            End If
            Btn_Tableau.Checked = True
            Btn_Graph.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Erreyr")
            log("ERR Dans le remplissage du DataEnsemble : " & ex.Message)
            vide = True
            Cursor.Current = Cursors.Default
        End Try

        ' Shown after the grid is bound, so the user can look for the X marks straight away.
        If verif = False Then
            MsgBox("VelriNix a détecté une erreur dans le tableau." & vbCrLf & "Cherchez les X dans la colonne [Rapprochée].", MsgBoxStyle.Exclamation, "Livre de recettes")
        End If
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Lists every patient. It switches both report mode flags off so that other code no longer
    ''' treats the grid as the ledger or the CA view.
    ''' </summary>
    Private Sub MesPatients_Click(sender As Object, e As EventArgs) Handles MesPatients.Click
        Dim req As String
        'Desactiver le paneau des graphs
        If Chart1.Visible Then
            Chart1.Visible = False
        End If
        SplitContainer1.Visible = False
        req = "SELECT Nom, Prenom, DatePremConsult, DateNaiss, TelFixe, TelPort, eMail, Adresse1, Adresse2, CodePost, Ville, Actif FROM PatientNew WHERE 1 "
        bilanCA = False
        LivreDeCompte = False
        Dim dts As DataSet
        Btn_Tableau.Checked = True
        Btn_Graph.Checked = False

        dts = SQL.connex(req)

        Dataensemble.DataSource = dts.Tables(0)
        Dataensemble.Visible = True
        Dataensemble.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Dataensemble.Columns(0).HeaderText = "Nom"
        Dataensemble.Columns(1).HeaderText = "Prénom"
        Dataensemble.Columns(2).HeaderText = "Entrée"
        Dataensemble.Columns(3).HeaderText = "né(e) le"
        Dataensemble.Columns(4).HeaderText = "Fixe"
        Dataensemble.Columns(5).HeaderText = "Portable"
        Dataensemble.Columns(6).HeaderText = "E-mail"
        Dataensemble.Columns(7).HeaderText = "Adresse1"
        Dataensemble.Columns(8).HeaderText = "Adresse2"
        Dataensemble.Columns(9).HeaderText = "CP"
        Dataensemble.Columns(10).HeaderText = "Ville"
        Dataensemble.Columns(11).HeaderText = "En file active"

        Lab_recherche_nb.Text = ("Patients enregistrés dans VelriNix : " & dts.Tables(0).Rows.Count.ToString)
        ' This second query is used only to count active patients for the label; its rows are not
        ' displayed.
        req = "SELECT Nom, Prenom, DateNaiss, TelFixe, TelPort, eMail, Adresse1, Adresse2, CodePost, Ville, Actif FROM PatientNew where Actif=true"
        dts = SQL.connex(req)

        Lab_recherche_recette.Text = ("Dont " & dts.Tables(0).Rows.Count.ToString & " sont en file active")

        Dataensemble.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGreen
    End Sub

    ''' <summary>
    ''' Opens the patient whose name is in column 0 of the clicked row.
    ''' </summary>
    Private Sub Dataensemble_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dataensemble.CellDoubleClick
        'Objectif : ouvrir le dossier du patient dont le nom a été cliqué.

        Dim clicked As String

        clicked = Dataensemble.CurrentRow.Cells(0).Value
        Try
            Dim IDS As Integer = SQL.read("select patientid from patientnew where nom+' '+prenom='" & Replace(clicked, "'", "''") & "'")
            If IDS > 0 Then Affichage(IDS)
            Console.WriteLine("IDS = " & IDS.ToString)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Formats the grid for the three-column result of `Genese_SQL_filtre_Date`: name, date of
    ''' first consultation and orientation label.
    ''' </summary>
    Private Sub P_format_datagrille_PatientNew(dts As DataSet)

        Dim dtt As DataTable

        dtt = dts.Tables("jesaispas")
        Dataensemble.AutoResizeColumns()
        Dim HDR As DataGridViewCellStyle = Dataensemble.ColumnHeadersDefaultCellStyle
        HDR.BackColor = Color.Navy
        HDR.ForeColor = Color.White
        HDR.Font = New Font(Dataensemble.Font, FontStyle.Bold)
        HDR = Nothing

        Dataensemble.DataSource = Nothing
        Dataensemble.DataMember = Nothing

        Dataensemble.DataSource = dts.Tables(0)

        Dataensemble.AllowUserToAddRows = False
        Dataensemble.AlternatingRowsDefaultCellStyle.BackColor = Color.PaleTurquoise

        Dataensemble.Columns(0).HeaderText = "Nom Prénom"
        Dataensemble.Columns(1).HeaderText = "Première consultation"
        Dataensemble.Columns(2).HeaderText = "Orientation"
        Dim i As Integer
        ' All three columns are first sized to their contents and locked; column 2 is then
        ' switched to Fill so that the orientation takes the remaining width.
        For i = 0 To 2
            Dataensemble.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Dataensemble.Columns(i).Resizable = DataGridViewTriState.False
        Next
        Dataensemble.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub


    ''' <summary>
    ''' Builds the new-patient query by filtering `DatePremConsult` on the choice in `TSC_annee`. It
    ''' appends a readable description of that choice to `critere_de_choix` without clearing it
    ''' first.
    ''' </summary>
    Private Function Genese_SQL_filtre_Date() As String
        Dim sql_where As String

        sql_where = "select nom+' '+prenom, DatePremConsult, Origines.LibelleOrigine  FROM(PatientNew) INNER JOIN Origines ON PatientNew.CodeOrigine = Origines.codeOrigine where 1"

        If TSC_annee.SelectedIndex = 0 Then
            critere_de_choix += " Annee : TOUS , "
        End If
        ' An item other than `langue.label(448)` and `langue.label(449)` is taken to be a year and
        ' pasted into the SQL as a number.
        If TSC_annee.SelectedItem.ToString <> langue.label(448) And TSC_annee.SelectedItem.ToString <> langue.label(449) Then
            sql_where += " and year(DatePremConsult) = " & TSC_annee.SelectedItem.ToString
            critere_de_choix += " sur " & TSC_annee.SelectedItem.ToString & " , "
        End If
        ' par annee
        If TSC_annee.SelectedItem.ToString = langue.label(449) Then
            'par période
            Dim debut, fin As String
            ' The dates are built as year/month/day without zero padding (for example, month 3 and
            ' day 5 give "/3/5") and are wrapped in # delimiters for the BETWEEN test.
            debut = CStr(Choix_date1.Value.Year) & "/" & CStr(Choix_date1.Value.Month) & "/" & CStr(Choix_date1.Value.Day)
            fin = CStr(Choix_date2.Value.Year) & "/" & CStr(Choix_date2.Value.Month) & "/" & CStr(Choix_date2.Value.Day)
            sql_where += " and (DatePremConsult between #" & debut & "# and #" & fin & "# ) "
            critere_de_choix += " du " & Choix_date1.Value.Date.ToString & " à " & Choix_date2.Value.Date.ToString & " , "
        End If

        Return sql_where
    End Function


    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        If Chart1.Visible Then
            Chart1.Visible = False
        End If

        SplitContainer1.Visible = False
        ' The export is cancelled when the first date picker is enabled and its date comes before
        ' the second picker's date.
        If Choix_date1.Enabled And Choix_date1.Value.Date < Choix_date2.Value.Date Then

            MsgBox("Veuillez vérifier vos filtres.", MsgBoxStyle.Exclamation, "Exportation annulée")
            Exit Sub
        End If

        LivreDeCompte = False
        ' Item 9 is checked before `saveMysettings` so that the saved settings include it.
        ListeChamps.SetItemChecked(9, True)
        saveMysettings()

        Message.Text = ""
        ' The query and its dataset are kept in form fields so that `Stat_recherche` and the XLS
        ' export, enabled below, work on the same result.
        Sql_Filtre = Genese_SQL_filtre_Date()
        If Sql_Filtre = "" Then
            Exit Sub
        End If
        dts_Filtre = SQL.connex(Sql_Filtre)
        P_format_datagrille_PatientNew(dts_Filtre)
        Stat_recherche(dts_Filtre)
        TSB_ExportXLS.Enabled = True
        Btn_Tableau.Checked = True
    End Sub

    ''' <summary>
    ''' Returns the count as text; any query failure yields "0".
    ''' </summary>
    Private Function NombreConsultation(idpatient As String) As String
        Dim dts As DataSet
        Dim nb As String

        Try
            dts = SQL.connex("SELECT count(*) FROM ConsultationNew WHERE PatientID = " & idpatient)
            nb = dts.Tables(0).Rows(0).Item(0).ToString
        Catch ex As Exception
            nb = "0"
        End Try


        Return nb
    End Function

    Private Sub BtnNouveauPatient_Click(sender As Object, e As EventArgs)
        ' Each handler passes a fixed report code to `Statistiques`. Code 1 is reached from both
        ' `BtnNouveauPatient_Click` and the new-patient menu item.
        Statistiques(1)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Statistiques(3)
    End Sub

    Private Sub ConsultationsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultationsToolStripMenuItem.Click
        Statistiques(2)
    End Sub

    Private Sub RépartitionParDateDesNouveauxPatientsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RépartitionParDateDesNouveauxPatientsToolStripMenuItem.Click
        Statistiques(1)
    End Sub

    Private Sub RépartitionDuNombreDabsenttypeDePaiementAbsentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RépartitionDuNombreDabsenttypeDePaiementAbsentToolStripMenuItem.Click
        Statistiques(4)
    End Sub

    Private Sub NombreDeConsultationsParPatientToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NombreDeConsultationsParPatientToolStripMenuItem.Click
        Stats_consultations()
    End Sub

    Private Sub DiagnosticSurLaxeIDuDSMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiagnosticSurLaxeIDuDSMToolStripMenuItem.Click
        ' The three DSM menu items pass codes 1, 2 and 3, which `stats_DSM` maps to the fields
        ' maindiag, personnalite and subdiag.
        stats_DSM(1)
    End Sub

    Private Sub DiagnosticSurLaxeIIDuDSMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiagnosticSurLaxeIIDuDSMToolStripMenuItem.Click
        stats_DSM(2)
    End Sub

    Private Sub DiagnosticCooccurenceSurLaxeIDuDSMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiagnosticCooccurenceSurLaxeIDuDSMToolStripMenuItem.Click
        stats_DSM(3)
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        If Chart1.Visible Then
            Chart1.Visible = False
        End If
        Dim dts As DataSet
        Dim i As Integer
        ' The query has no ORDER BY, so the year order in the combo follows whatever order the
        ' database returns.
        dts = SQL.connex("select distinct year(DateConsult) from ConsultationNew")
        ComboBoxStatAn.Items.Clear()
        For i = 0 To dts.Tables(0).Rows.Count - 1
            ComboBoxStatAn.Items.Add(dts.Tables(0).Rows(i).Item(0).ToString)
            ' The selection moves with each item added, so the last year listed ends up selected.
            ' With no rows, `SelectedIndex` stays −1, and `stats_DSM` then reads `CInt(Nothing)` =
            ' 0 and applies no year filter.
            ComboBoxStatAn.SelectedIndex = i

        Next
        SplitContainer1.Visible = True
        Stats_general()
        ' Sizes `BtnAbsent` to fill `Panel1` below a 28-pixel strip.
        BtnAbsent.SetBounds(0, 28, SplitContainer1.Panel1.Width - 5, SplitContainer1.Panel1.Height - 30)
    End Sub
#Region "statistiques"
    ''' <summary>
    ''' Fills `DataGridViewStat` with each distinct value of a diagnosis field, its label from
    ''' `DSM.Desease`, and its share of the patients in the period. Every exit shown returns False:
    ''' `Return 0` converts to False, and the end of the function returns the Boolean default.
    ''' </summary>
    Public Shared Function stats_DSM(type_diagnostic As Integer) As Boolean
        'ou 3 Co-occurence sur l'axe I du DSM
        Dim req As String
        Dim libelle As String
        Dim field As String
        Dim anDebut As Integer
        Dim condition_annee As String
        Dim dts As DataSet
        Dim nombre_de_patients_total As Integer

        Select Case type_diagnostic
            Case 1
                field = "maindiag"
                libelle = "Diagnostic sur l'axe I du DSM"
            Case 2
                field = "personnalite"
                libelle = "Diagnostic sur l'axe II du DSM"
            Case 3
                field = "subdiag"
                libelle = "Co-occurence sur l'axe I du DSM"
            Case Else
                Return 0 'exit si mauvais argument
        End Select

        If type_diagnostic = 1 Then field = "maindiag"

        ' The year in the combo is a lower bound on `DatePremConsult`, so the statistics cover
        ' that year and every later year; 0 removes the filter.
        anDebut = CInt(My.Forms.ensemble.ComboBoxStatAn.SelectedItem) 'Récupère l'année dans le combobox

        If anDebut <> 0 Then
            condition_annee = " year(DatePremConsult) >= " & anDebut.ToString
        Else
            condition_annee = " 1=1"
        End If

        dts = SQL.connex("select distinct " & field & " from patientnew where " & condition_annee)

        ' `req` holds the total patient count for the period. That count is the denominator of
        ' every percentage below.
        req = SQL.read("select count(*) from patientnew where " & condition_annee)

        If CDbl(req) = 0 Then
            My.Forms.ensemble.BtnAbsent.Text = ("REPARTITION PAR PATHOLOGIE POUR CE CABINET " & vbCrLf & _
                                           "Il n'y a pas de patient sur cette période")
            Return 0
        Else
            nombre_de_patients_total = Convert.ToInt32(req)
        End If

        ' Fewer than two distinct values counts as "no diagnosis". For example, if every patient's
        ' field is empty, the one distinct value "" gives a count of 1 and the function returns
        ' here.
        If dts.Tables(0).Rows.Count < 2 Then
            My.Forms.ensemble.BtnAbsent.Text = ("REPARTITION PAR PATHOLOGIE POUR CE CABINET " & vbCrLf &
                                           "Il n'y a pas de diagnostic sur cette période")
            Return 0
        Else
            ' The new header is placed above the text `BtnAbsent` already shows, so earlier text
            ' is kept below it.
            My.Forms.ensemble.BtnAbsent.Text = ("REPARTITION PAR PATHOLOGIE POUR CE CABINET " & vbCrLf &
                                         " <?> Vous pouvez accéder aux patients ainsi qu'à leur dossier en double cliquant sur la ligne de votre choix." & vbCrLf & _
                                         vbCrLf & My.Forms.ensemble.BtnAbsent.Text)
        End If

        Dim dgv_Stat As DataGridView = My.Forms.ensemble.DataGridViewStat

        dgv_Stat.DataSource = Nothing

        ' The grid is rebuilt with manual columns. Hidden column 0 keeps the raw field value, and
        ' column 1 shows the label.
        dgv_Stat.Rows.Clear()
        dgv_Stat.Columns.Clear()
        dgv_Stat.ReadOnly = False

        dgv_Stat.Columns.Add(field, field)
        dgv_Stat.Columns.Add(libelle, libelle)
        dgv_Stat.Columns.Add("2", "Pourcentage")
        dgv_Stat.Columns.Add("3", "Nombre de patient")

        dgv_Stat.Columns(0).Visible = False
        dgv_Stat.AutoResizeColumnHeadersHeight()
        dgv_Stat.RowHeadersVisible = False
        dgv_Stat.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgv_Stat.RowsDefaultCellStyle.ForeColor = Color.Black
        dgv_Stat.AllowUserToResizeColumns = True
        dgv_Stat.AllowUserToResizeRows = False
        dgv_Stat.AutoGenerateColumns = True
        dgv_Stat.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
        dgv_Stat.BackgroundColor = Color.White
        dgv_Stat.BorderStyle = BorderStyle.FixedSingle


        ' The maximum is Count−1 so that it equals the last loop index `i`.
        My.Forms.ensemble.ProgressBarStat.Maximum = dts.Tables(0).Rows.Count - 1
        My.Forms.ensemble.ProgressBarStat.Value = 0

        If dts.Tables(0).Rows.Count > 1 Then

            Dim i As Integer
            Dim str_symptome, str_pourcentage As String

            For i = 0 To dts.Tables(0).Rows.Count - 1
                My.Forms.ensemble.ProgressBarStat.Value = i
                str_symptome = dts.Tables(0).Rows(i).Item(0).ToString

                ' Counts patients holding this exact value under the same year condition, with
                ' apostrophes doubled for the SQL literal.
                Dim nombre_symptome As String = SQL.read("select count(*) from patientnew where " & field & " = '" & Replace(str_symptome, "'", "''") & "' and " & condition_annee)
                ' Share of all patients in the period, rounded to one decimal. For example, 12 of
                ' 80 gives 15 %, and 7 of 30 gives 23.3 %.
                str_pourcentage = Math.Round((Convert.ToInt32(nombre_symptome) / nombre_de_patients_total) * 100, 1) & " %"

                If str_symptome = "" Then str_symptome = "NC"

                dgv_Stat.Rows.Add(str_symptome, DSM.Desease(str_symptome), str_pourcentage, Convert.ToInt32(nombre_symptome))
            Next


        Else
            MsgBox("il n'y a pas pas de résultat", MsgBoxStyle.OkOnly, Nothing)
        End If

        dgv_Stat.AutoResizeColumns()
        ' Column 1, the label, fills the remaining width after the other columns are sized to
        ' their contents.
        dgv_Stat.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        dgv_Stat = Nothing

    End Function

#End Region

End Class
