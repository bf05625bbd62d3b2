' Builds the statistics views of the ensemble form. Statistiques fills DataGridViewStat with
' monthly counts per year for one of four measures. Stats_consultations groups patients by how
' many consultations they had and writes a revenue summary into BtnAbsent. Stats_general writes
' overall totals, isStatistiques tests whether a year has consultations, and pourcentage formats
' the percentages both grid builders use. The two Shared builders reach the form's controls
' through the default instance ensemble and put their new description text ahead of whatever
' BtnAbsent already shows.
Imports System.IO
Imports Ionic.Zip
Imports System.Data.OleDb
Partial Public Class ensemble
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False only when no year qualifies. The grid is reset before that check, so it is
    ''' left with headers and no rows. The type argument picks the measure: 1 counts new patients by
    ''' DatePremConsult, 2 counts consultations with an empty RemTarif, 3 counts those with a
    ''' non-empty RemTarif, and 4 counts those with CodeBanque='True'.
    ''' </summary>
    Public Shared Function Statistiques(ByVal type As Integer) As Boolean

        Dim i, j, k As Integer
        ' Holds one grid row: index 0 is the year and indexes 1 to 12 are the month counts.
        Dim nb(12) As Integer
        ' Running sums per month across the year rows, used for the average row. Only indexes 1 to
        ' 12 are read.
        Dim moyenne(13) As Integer
        Dim ds As DataSet
        Dim temp As Integer
        Dim nom_mois(12) As String
        ' Holds at most 21 years, from annee(0) to annee(20).
        Dim annee(20) As Integer
        Dim lignecount As Integer
        Dim anencours As Integer
        Dim nbtot As Integer
        Dim nbmoy As Integer

        nom_mois(0) = ""
        nom_mois(1) = "Janvier"
        nom_mois(2) = "Février"
        nom_mois(3) = "Mars"
        nom_mois(4) = "Avril"
        nom_mois(5) = "Mai"
        nom_mois(6) = "Juin"
        nom_mois(7) = "Juillet"
        nom_mois(8) = "Aout"
        nom_mois(9) = "Septembre"
        nom_mois(10) = "Octobre"
        nom_mois(11) = "Novembre"
        nom_mois(12) = "Décembre"
        ' The new header is placed before the existing BtnAbsent text. Type 3 leaves that text
        ' unchanged.
        Select Case type
            Case 1
                ensemble.BtnAbsent.Text = "NOUVEAUX PATIENTS ENTRES " & vbCrLf & "Ci-contre la vue présentant le nombre de nouveaux patients par mois." & vbCrLf & vbCrLf & ensemble.BtnAbsent.Text
            Case 2
                ensemble.BtnAbsent.Text = "REPARTITION DES CONSULTATIONS PAR DATE " & vbCrLf & "La vue présente le nombre de consultations réellement effectuées (c'est à dire que le nombre de consultation où le patient était absent n'est pas comptabilisé)." & vbCrLf & vbCrLf & ensemble.BtnAbsent.Text
            Case 3

            Case 4
                ensemble.BtnAbsent.Text = "NOMBRE D'ABSENCES " & vbCrLf & "Ci-contre la vue présentant le nombre de patients absents par mois." & vbCrLf & vbCrLf & ensemble.BtnAbsent.Text
        End Select

        With ensemble.DataGridViewStat
            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
            .ReadOnly = False
            .Columns.Add("an", "Mois")
            For i = 1 To 12
                ' i.ToString is converted back to an integer to index nom_mois, so each month
                ' column shows a month name. The key "mois" is used for all twelve columns.
                .Columns.Add("mois", nom_mois(i.ToString))
            Next
            Select Case type
                Case 1
                    .Columns.Add("Total", "Nouveaux Patients")
                Case 2
                    .Columns.Add("Total", "Total Consultations")
                Case 3
                    .Columns.Add("Total", "Absences")
                Case 4
                    .Columns.Add("t", "Total des absences")
            End Select


            ' Indexes 0 to 13 cover the 14 columns: the year column, twelve months and the total
            ' column.
            For i = 0 To 13
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            .RowHeadersVisible = False

            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowsDefaultCellStyle.ForeColor = Color.Black
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .AutoGenerateColumns = True
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Cyan
            .BackgroundColor = System.Drawing.Color.White
            .BorderStyle = BorderStyle.FixedSingle



            ' DÉTERMINATION DE LA PLAGE DES ANNEES A SUPERVISER ************************************************************** 
            ds = SQL.connex("select distinct year(DateConsult) from ConsultationNew")
            lignecount = 0
            For i = 0 To ds.Tables(0).Rows.Count - 1
                temp = CInt(ds.Tables(0).Rows(i).Item(0).ToString)

                ' Keeps years from the year chosen in ComboBoxStatAn onward and leaves out the
                ' current year. The current year is added below only when the comparison menu item
                ' is checked.
                If temp >= ensemble.ComboBoxStatAn.SelectedItem And temp <> Date.Now.Year Then
                    annee(lignecount) = temp
                    lignecount += 1
                End If

            Next

            ' When the item is checked, the current year is also processed in the main loop, so it
            ' counts toward the average. It is also shown again in the final row.
            If ensemble.ComparerAvecLannéeEnCoursToolStripMenuItem.Checked = True Then
                annee(lignecount) = Date.Now.Year
                lignecount += 1
            End If

            If lignecount = 0 Then
                MsgBox("Il n'y a pas de données sur la période sélectionnée", MsgBoxStyle.Exclamation, "Statistiques")
                Return False
            End If


            ' REMPLISSAGE DES CELLULES ************************************************************************** 

            ' Progressbar
            ensemble.ProgressBarStat.Maximum = lignecount * 13
            ensemble.ProgressBarStat.Value = 0


            nbmoy = 0
            For j = 0 To lignecount - 1
                ensemble.ProgressBarStat.Value += 1
                anencours = annee(j)
                'Remplissage de la première colonne correspondante à l'année
                nb(0) = anencours
                ' Remplissage de la colonne qui renvoie le total de l'année
                Select Case type
                    Case 1
                        ' The yearly total comes from its own query, not from the sum of the
                        ' twelve month counts.
                        nbtot = SQL.read("SELECT COUNT (PatientNew.DatePremConsult) FROM PatientNew WHERE year(DatePremConsult) = " & anencours.ToString)
                    Case 2
                        nbtot = SQL.read("SELECT COUNT (ConsultationNew.DateConsult) FROM ConsultationNew WHERE year(DateConsult) = " & anencours.ToString & "and RemTarif=''")
                    Case 3
                        nbtot = SQL.read("SELECT COUNT (ConsultationNew.DateConsult) FROM ConsultationNew WHERE year(DateConsult) = " & anencours.ToString & "and RemTarif<>''")
                    Case 4
                        nbtot = SQL.read("SELECT COUNT (ConsultationNew.DateConsult) FROM ConsultationNew WHERE year(DateConsult) = " & anencours.ToString & "and CodeBanque='True'")
                End Select

                ' Remplissage de la ligne avec les détails
                For k = 1 To 12
                    ensemble.ProgressBarStat.Value += 1
                    Select Case type
                        Case 1
                            ' Each month costs one query, so a year needs 13 queries in all.
                            nb(k) = SQL.read("SELECT Count(PatientNew.DatePremConsult) FROM PatientNew WHERE month(DatePremConsult)=" & k.ToString & " and year(DatePremConsult) = " & anencours.ToString)
                        Case 2
                            nb(k) = SQL.read("SELECT Count(ConsultationNew.DateConsult) FROM ConsultationNew WHERE month(DateConsult)=" & k.ToString & " and year(DateConsult) = " & anencours.ToString & "and RemTarif=''")
                        Case 3
                            nb(k) = SQL.read("SELECT Count(ConsultationNew.DateConsult) FROM ConsultationNew WHERE month(DateConsult)=" & k.ToString & " and year(DateConsult) = " & anencours.ToString & "and RemTarif<>''")
                        Case 4
                            nb(k) = SQL.read("SELECT Count(ConsultationNew.DateConsult) FROM ConsultationNew WHERE month(DateConsult)=" & k.ToString & " and year(DateConsult) = " & anencours.ToString & "and CodeBanque='True'")
                    End Select
                Next


                ' ajout de la ligne
                .Rows.Add(nb(0), nb(1), nb(2), nb(3), nb(4), nb(5), nb(6), nb(7), nb(8), nb(9), nb(10), nb(11), nb(12), nbtot.ToString)

                ' Calcul des totaux
                For k = 1 To 12
                    ' Accumulates each month across years. For example, March values of 4 and 3
                    ' over two years give moyenne(3) = 7.
                    moyenne(k) += nb(k)
                Next
            Next

            ' Calcul et ajout de la moyenne
            For k = 1 To 12
                ' After the For loop ends, j equals lignecount, so it works as the count of years.
                ' Int floors each monthly average, so 7 over 2 years gives 3. nbmoy is the sum of
                ' these floored monthly averages, not a floored average of the yearly totals.
                nbmoy += Int(moyenne(k) / j)
            Next
            .Rows.Add("Moyenne :", Int(moyenne(1) / j), Int(moyenne(2) / j), Int(moyenne(3) / j), Int(moyenne(4) / j), Int(moyenne(5) / j), Int(moyenne(6) / j), Int(moyenne(7) / j), Int(moyenne(8) / j), Int(moyenne(9) / j), Int(moyenne(10) / j), Int(moyenne(11) / j), Int(moyenne(12) / j), nbmoy)
            Console.WriteLine("Somme colonne = " & j.ToString)

            ' Ajout de la ligne correspondant à l'année en cours :


            anencours = Date.Now.Year
            ' Repeats the per-year queries for the current year so the grid always ends with a
            ' current-year row after the average. This happens whether or not the comparison item
            ' is checked.
            Select Case type
                Case 1
                    nbtot = SQL.read("SELECT COUNT (PatientNew.DatePremConsult) FROM PatientNew WHERE year(DatePremConsult) = " & anencours.ToString)
                Case 2
                    nbtot = SQL.read("SELECT COUNT (ConsultationNew.DateConsult) FROM ConsultationNew WHERE year(DateConsult) = " & anencours.ToString & "and RemTarif=''")
                Case 3
                    nbtot = SQL.read("SELECT COUNT (ConsultationNew.DateConsult) FROM ConsultationNew WHERE year(DateConsult) = " & anencours.ToString & "and RemTarif<>''")
                Case 4
                    nbtot = SQL.read("SELECT COUNT (ConsultationNew.DateConsult) FROM ConsultationNew WHERE year(DateConsult) = " & anencours.ToString & "and CodeBanque='True'")
            End Select

            ' Remplissage de la ligne avec les détails
            For k = 1 To 12
                Select Case type
                    Case 1
                        nb(k) = SQL.read("SELECT Count(PatientNew.DatePremConsult) FROM PatientNew WHERE month(DatePremConsult)=" & k.ToString & " and year(DatePremConsult) = " & anencours.ToString)
                    Case 2
                        nb(k) = SQL.read("SELECT Count(ConsultationNew.DateConsult) FROM ConsultationNew WHERE month(DateConsult)=" & k.ToString & " and year(DateConsult) = " & anencours.ToString & "and RemTarif=''")
                    Case 3
                        nb(k) = SQL.read("SELECT Count(ConsultationNew.DateConsult) FROM ConsultationNew WHERE month(DateConsult)=" & k.ToString & " and year(DateConsult) = " & anencours.ToString & "and RemTarif<>''")
                    Case 4
                        nb(k) = SQL.read("SELECT Count(ConsultationNew.DateConsult) FROM ConsultationNew WHERE month(DateConsult)=" & k.ToString & " and year(DateConsult) = " & anencours.ToString & "and CodeBanque='True'")
                End Select

            Next

            ' ajout de la ligne
            .Rows.Add(anencours, nb(1), nb(2), nb(3), nb(4), nb(5), nb(6), nb(7), nb(8), nb(9), nb(10), nb(11), nb(12), nbtot.ToString)
            ' Column widths are fitted only after every row has been added.
            .AutoResizeColumns()
        End With
        Return True

    End Function

    ''' <summary>
    ''' Returns False when the filtered join finds no consultations. Otherwise it fills a two-column
    ''' grid with bucket percentages and adds a revenue breakdown to BtnAbsent.
    ''' </summary>
    Public Shared Function Stats_consultations() As Boolean

        Dim i, j, total As Integer
        Dim al_nb_consults, al_absences As New ArrayList
        Dim ds As DataSet
        Dim nb_consult_patient, j1, j2, j3, nb_patient, j4 As Integer
        Dim j5 As Integer
        Dim conditionannee As String
        Dim idencours As String
        Dim entree As Integer = 0
        ' A selected year of 0 means no filter on DatePremConsult.
        Dim firstyear As Integer = CInt(ensemble.ComboBoxStatAn.SelectedItem)
        ' tabrecap(n) counts the patients with exactly n consultations. n can go from 0 to 500.
        Dim tabrecap(500) As Integer
        Dim consult_deb, nb_patients_deb, cumul_par_consult, valeur_par_pat, somme_totale_rappport As Integer
        Dim prompt As String
        Dim sl1 As SortedList

        ' Fixing condition for query

        If firstyear <> 0 Then
            conditionannee = " and year(DatePremConsult) >= " & firstyear.ToString
        Else
            conditionannee = ""
        End If


        With ensemble.DataGridViewStat
            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
            .ReadOnly = False
            ' The six description rows are created first. The value column is added after the
            ' counts are known, and rows 0 to 5 are filled by index.
            .Columns.Add("an", "Descriptif")
            .Rows.Add("Patient(s) ayant consulté(s) une seule fois : ")
            .Rows.Add("Patient(s) ayant consulté(s) entre 2 et 5 fois : ")
            .Rows.Add("Patient(s) ayant consulté(s) entre 6 et 15 fois : ")
            .Rows.Add("Patient(s) ayant consulté(s) 16 fois ou plus :")
            .Rows.Add("Total Consultations : ")
            .Rows.Add("Total Patients :")
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        End With

        ' On cherche d'abord si il y a des consultations associées :
        total = SQL.read("SELECT Count(ConsultationNew.PatientID) FROM ConsultationNew INNER JOIN PatientNew ON PatientNew.PatientID=ConsultationNew.PatientID WHERE actif=false" & conditionannee)

        If total = 0 Then
            MsgBox("Il n'y a pas de consultations pour cette année.", MsgBoxStyle.Exclamation, "Statistique")
            Return False
        End If


        'CONSTRUCTION DE LA TABLE************************************************************************************************************************************************************
        '' toutes années confondues
        ds = SQL.connex("SELECT Distinct(ConsultationNew.PatientID) FROM ConsultationNew INNER JOIN PatientNew ON PatientNew.PatientID=ConsultationNew.PatientID WHERE actif=false" & conditionannee)

        ensemble.ProgressBarStat.Maximum = ds.Tables(0).Rows.Count
        ensemble.ProgressBarStat.Value = 0
        entree = 0
        j1 = 0 ' Patients ayant consulté une seule fois
        j2 = 0 ' Patients ayant consulté de 2 à 5 fois inclus
        j3 = 0 ' Patients ayant consulté de 6 à 15 fois inclus
        j4 = 0 ' Patients ayant consulté 16 fois et plus
        j5 = 0 ' Nombre total de patients
        al_nb_consults.Clear()

        ' Saves the current text so it can be appended at the end, after the new summary.
        prompt = ensemble.BtnAbsent.Text

        If firstyear.ToString <> "0" Then
            ensemble.BtnAbsent.Text = "REPARTITIONS DES CONSULTATIONS par patient entrés après le 01/01/" & firstyear.ToString & vbCrLf
        Else
            ensemble.BtnAbsent.Text = "REPARTITIONS DES CONSULTATIONS par patient tout confondu." & vbCrLf
        End If

        For i = 0 To ds.Tables(0).Rows.Count - 1
            ensemble.ProgressBarStat.Value += 1

            idencours = ds.Tables(0).Rows(i).Item(0).ToString
            ' Récupérer le nombre de consultations par patient
            nb_consult_patient = SQL.read("SELECT Count(ConsultationNew.PatientID) FROM ConsultationNew WHERE ConsultationNew.PatientID=" & idencours)
            ' Ajout de ce nombre dans les arraylists
            al_nb_consults.Add(nb_consult_patient)
            ' A second copy of each count is kept because al_absences gets sorted later, while
            ' al_nb_consults keeps the query order.
            al_absences.Add(nb_consult_patient)
        Next

        For i = 0 To al_nb_consults.Count - 1
            ' Buckets do not overlap: 0 or 1 goes to j1, 2 to 5 to j2, 6 to 15 to j3, and above 15
            ' to j4.
            If al_nb_consults.Item(i) = 1 Or al_nb_consults.Item(i) = 0 Then
                j1 += 1
            End If
            If (al_nb_consults.Item(i) > 1 And al_nb_consults.Item(i) < 6) Then
                j2 += 1
            End If
            If (al_nb_consults.Item(i) > 5 And al_nb_consults.Item(i) < 16) Then
                j3 += 1
            End If
            If al_nb_consults.Item(i) > 15 Then
                j4 += 1
            End If
            If al_nb_consults.Item(i) > 5 Then
                entree += 1
            End If
        Next

        ' Remplissage du tabeau 

        With ensemble.DataGridViewStat
            .Columns.Add("A1", "Toutes années confondues")
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            ' pourcentage floors its result. For example, 1 of 3 patients shows as 33 %.
            .Rows(0).Cells(1).Value = pourcentage(j1, al_nb_consults.Count) 'Une seule fois
            .Rows(1).Cells(1).Value = pourcentage(j2, al_nb_consults.Count) 'Entre 2 et 5 inclu
            .Rows(2).Cells(1).Value = pourcentage(j3, al_nb_consults.Count) 'Entre 6 et 15 inclu
            .Rows(3).Cells(1).Value = pourcentage(j4, al_nb_consults.Count) 'Plus de 16
            .Rows(4).Cells(1).Value = total.ToString 'Total consultations
            .Rows(5).Cells(1).Value = (al_nb_consults.Count) 'Total patients
            .AutoResizeColumns()
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With


        ' j5 is the total number of patients, used as the denominator for the console lines
        ' further down.
        j5 += al_nb_consults.Count


        ' Remplissage du textbox 3
        ensemble.BtnAbsent.Text &= " >Résumé : " & vbCrLf
        ensemble.BtnAbsent.Text &= "    - 1 Séance (" & pourcentage(j1, al_nb_consults.Count) & ")" & vbCrLf
        ensemble.BtnAbsent.Text &= "    - Entre 2 et 5 Séances (" & pourcentage(j2, al_nb_consults.Count) & ")" & vbCrLf
        ensemble.BtnAbsent.Text &= "    - Entre 5 et 15 Séances (" & pourcentage(j3, al_nb_consults.Count) & ")" & vbCrLf
        ensemble.BtnAbsent.Text &= "    - Plus de 16 Séances (" & pourcentage(j4, al_nb_consults.Count) & ")" & vbCrLf


        ' sort index 
        al_absences.Sort()
        ' After the ascending sort, the last element is the highest consultation count.
        ' cumul_par_consult temporarily holds that maximum.
        cumul_par_consult = al_absences(al_absences.Count - 1)
        ' On commence par compter le nombre de patients par nombre de consultations
        For i = 1 To cumul_par_consult
            ' For each count i, every patient is scanned again. The cost therefore grows with the
            ' maximum count times the number of patients.
            For j = 0 To al_absences.Count - 1
                valeur_par_pat = al_absences(j)
                If valeur_par_pat = i Then
                    tabrecap(i) += 1
                End If
            Next
        Next

        'Ajout d'une arrayList
        sl1 = New SortedList

        ' Key is a number of patients and value is the largest consultation count shared by that
        ' many patients. Example: counts {1,1,2,3,3,3} give tabrecap(0..3) = 0,2,1,3. sl1 then
        ' sorts as 0→0, 1→2, 2→1, 3→3.
        For i = 0 To cumul_par_consult
            If sl1.ContainsKey(tabrecap(i)) Then
                If sl1.Item(tabrecap(i)) < i Then
                    sl1.Item(tabrecap(i)) = i
                End If

            Else
                sl1.Add(tabrecap(i), i)
            End If
        Next

        ' Index of the largest key. The two console lines print the two most common patient
        ' counts, so sl1 needs at least two entries. In the example they print "50 %" for 3
        ' consultations and "33 %" for 1.
        nb_patient = sl1.Count - 1
        Console.WriteLine(pourcentage(sl1.GetKey(nb_patient), j5) & " de patients ont consulté : " & sl1.GetByIndex(nb_patient) & " fois.")
        Console.WriteLine(pourcentage(sl1.GetKey(nb_patient - 1), j5) & " de patients ont consulté : " & sl1.GetByIndex(nb_patient - 1) & " fois.")


        ' le tableau de récap
        ensemble.BtnAbsent.Text &= vbCrLf & "La vue ci-après se base sur une consultation à 10" & ClassVelriNix.devise & " et permet de se rendre compte si l'activité repose de manière homogène sur l'ensemble des patients ou si elle ne repose que sur quelques patients." & vbCrLf


        ' The first pass only computes the grand total, because each line in the second pass needs
        ' its share of that total.
        somme_totale_rappport = 0
        For i = 0 To sl1.Count - 1
            consult_deb = sl1.GetKey(i)
            nb_patients_deb = sl1.GetByIndex(i)
            If (consult_deb = 0) Then
                cumul_par_consult = 0
            Else
                ' Multiplies key, value and a fixed price of 10. In the example, 3 patients × 3
                ' consultations × 10 gives 90, and the total is 0 + 20 + 20 + 90 = 130.
                cumul_par_consult = nb_patients_deb * 10 * consult_deb
            End If


            somme_totale_rappport += cumul_par_consult
        Next


        For i = 0 To sl1.Count - 1
            consult_deb = sl1.GetKey(i)
            nb_patients_deb = sl1.GetByIndex(i)
            If (consult_deb = 0) Then
                cumul_par_consult = 0
            Else
                cumul_par_consult = nb_patients_deb * 10 * consult_deb
            End If


            ' Prints the key as the patient count and the value as the consultation count. In the
            ' example, 90 of 130 shows as "69 %".
            ensemble.BtnAbsent.Text &= consult_deb.ToString & " Patients ont cumulé " _
                & nb_patients_deb.ToString & " consultations et ont rapportés : " _
                & cumul_par_consult.ToString & " " & ClassVelriNix.devise & " - " _
                & pourcentage(cumul_par_consult, somme_totale_rappport) & vbCrLf

        Next

        ensemble.BtnAbsent.Text &= vbCrLf & "Le tableau ci-contre donne le pourcentage de patients ayant suivi une ou plusieurs séances." & vbCrLf

        ' Restores the text saved before the summary, so it follows below the new content.
        ensemble.BtnAbsent.Text &= prompt
        Return True

    End Function

    ''' <summary>
    ''' Returns True only when the count query succeeds with a non-zero result. Any exception during
    ''' the query is turned into False.
    ''' </summary>
    Private Function isStatistiques(ByVal year As Integer) As Boolean
        Try
            Dim i As Integer = SQL.read("select count(*) from ConsultationNew where year(DateConsult) = " & year)
            If i = 0 Then
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Replaces BtnAbsent's text completely instead of adding to it. "Current year" means the year
    ''' of Now when the method runs.
    ''' </summary>
    Private Sub Stats_general()
        Dim texte As String
        Dim nbr_patients_total, nbr_patients_actifs, nbr_consults_totales, nbr_consults_totales_annee, cahiergeneralannuel, cahiergeneralquotidien As Integer
        nbr_patients_total = SQL.read("SELECT count(PatientID) FROM PatientNew")
        nbr_patients_actifs = SQL.read("select count(PatientID) from PatientNew where Actif=true")
        nbr_consults_totales = SQL.read("select count(PatientID) from ConsultationNew")
        nbr_consults_totales_annee = SQL.read("select count(PatientID) from ConsultationNew where year(DateConsult) = " & Year(Now).ToString)

        Try
            ' Consultations with TypePaie 'NP' are left out of revenue. If the query throws, 0 is
            ' shown instead.
            cahiergeneralannuel = SQL.read("select SUM(TarifConsult) from ConsultationNew Where TypePaie<>'NP'")
        Catch ex As Exception
            cahiergeneralannuel = 0
        End Try
        Try
            cahiergeneralquotidien = SQL.read("select SUM(TarifConsult) from ConsultationNew where year(DateConsult) =" & Year(Now).ToString & " and TypePaie<>'NP'")
        Catch ex As Exception
            cahiergeneralquotidien = 0
        End Try

        texte = "STATISTIQUES GENERALES DU CABINET" & vbCrLf & vbCrLf
        texte &= "Total patients dans la base de données : " & nbr_patients_total.ToString & vbCrLf
        texte &= "Patients en file active  : " & nbr_patients_actifs.ToString & vbCrLf
        texte &= "Nombre de consultations* dans la base : " & nbr_consults_totales.ToString & vbCrLf
        texte &= "Nombre de consultations* sur l'année en cours : " & nbr_consults_totales_annee.ToString & vbCrLf
        texte &= "Chiffre d'affaire global (toutes années) : " & cahiergeneralannuel.ToString & " " & ClassVelriNix.devise & " " & vbCrLf
        texte &= "Chiffre d'affaire de l'année en cours : " & cahiergeneralquotidien.ToString & " " & ClassVelriNix.devise & " " & vbCrLf
        texte &= vbCrLf & "* y compris les consultations marquées 'absentes'" & vbCrLf
        BtnAbsent.Text = texte
    End Sub


    ''' <summary>
    ''' The / operator divides as Double, so 2 of 3 gives 66.67, which Int floors to "66 %".
    ''' </summary>
    Public Shared Function pourcentage(ByVal a As Integer, ByVal b As Integer) As String
        Dim result As Double
        result = (a / b) * 100
        pourcentage = Int(result).ToString & " %"
    End Function

    ''' <summary>
    ''' Column 0's name tells which grid is on display. The grids built in this file name that
    ''' column "an", so none of the branches below runs for them.
    ''' </summary>
    Private Sub DataGridViewStat_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewStat.CellContentDoubleClick

        Dim rescontent As String = DataGridViewStat.CurrentRow.Cells(0).Value.ToString
        ' The id is read from the first cell of the current row. An id of 0 skips the diagnosis
        ' action.
        Dim id As Integer = ClassVelriNix.StringToInteger(DataGridViewStat.CurrentRow.Cells(0).Value)
        Dim param As String = DataGridViewStat.Columns(0).Name
        Me.Cursor = Cursors.WaitCursor
        If param = "maindiag" Or param = "subdiag" Or param = "personnalite" Then
            If id <> 0 Then
                ' The selection header and a double-click hint go ahead of the existing text
                ' before the patient list is loaded.
                BtnAbsent.Text = "Vous avez sélectionné tous les patients ayant été diagnostiqués : " & DSM.Desease(id) & " depuis l'année " & ComboBoxStatAn.SelectedItem.ToString & vbCrLf _
                & " <?> Vous pouvez ouvrir chaque dossier clinique en double cliquant sur sa ligne." & vbCrLf & vbCrLf _
                & BtnAbsent.Text
                AffichePatient_Diag(id, param)
            End If
        End If

        If param = "diagnostic" Then

        End If
        If param = "therapie" Then

        End If
        If param = "origine" Then

        End If
        ' Opens a consultation tab for the patient id. An exception skips the cursor reset inside
        ' the Try, but Me.Cursor is still restored at the end of the method.
        If param = "open" Then
            Try
                Console.WriteLine("Id patient : " & id)
                Cursor.Current = Cursors.WaitCursor
                Consultations.CreerOngletConsult("ID = " & id, id, True, True)
                Cursor.Current = Cursors.Default
            Catch ex As Exception

            End Try
        End If


        Console.WriteLine(DataGridViewStat.Columns(0).Name)

        Me.Cursor = Cursors.Default
    End Sub

End Class
