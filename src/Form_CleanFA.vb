' Lists active patients who may have dropped out of follow-up and lets the user mark them
' inactive. On load, InitialiseDataGridview calls getEvents(80). When it returns True,
' GetLostPatient keeps patients whose name matches no entry in caleventsDistant; otherwise
' GetOldPatient keeps those whose latest consultation is older than Jours_sans_consultation days.
' Both searches build an OR list of patient IDs, run the same nine-column query into
' DataGridView1, then call GetExtraCell on each row to replace placeholder columns.
' Btn_UpdateFileActive_Click deactivates every row still checked in column 1, writes a line per
' patient through Mailslog, and rebuilds the grid.
Imports System.ComponentModel
Imports VelriNix.SQL
Imports VelriNix.SyncCal
Imports VelriNix.ClassVelriNix

Public Class Form_CleanFA

    ''' <summary>
    ''' Styles the header, fills the grid through one of the two searches, updates the status bar
    ''' and lays out the nine columns both searches return. It also runs after deactivation, so it
    ''' must rebind from scratch each time.
    ''' </summary>
    Private Sub InitialiseDataGridview()
        With DataGridView1.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(DataGridView1.Font, FontStyle.Bold)
        End With

        Dim NumberOfAllPatient As Integer
        Dim NumberOfActivePatient As Integer
        Dim NumberOfInactivePatient As Integer

        Cursor.Current = Cursors.WaitCursor
        ' Clearing DataSource and DataMember first drops the previous table, so a rerun that fails
        ' to bind shows an empty grid rather than the old rows.
        DataGridView1.DataSource = Nothing
        DataGridView1.DataMember = Nothing
        ' Without the new-row placeholder, RowCount equals the number of listed patients, which
        ' the status text and the button test below rely on.
        DataGridView1.AllowUserToAddRows = False

        'Rechercher les patients sans RDV dans les 80 prochains jours
        If getEvents(80) = True Then GetLostPatient() Else GetOldPatient()

        ToolStripStatusLabel1.Text = typeCalendrier
        NumberOfAllPatient = CInt(SQL.read("select count(*) from patientnew"))
        NumberOfInactivePatient = CInt(SQL.read("select count(*) from patientnew where actif=false"))
        NumberOfActivePatient = CInt(SQL.read("select count(*) from patientnew where actif=true"))
        ToolStripStatusLabel2.Text = "| La base contient " & NumberOfAllPatient.ToString & " patients dont " & NumberOfActivePatient & " sont en suivi actif."
        ToolStripStatusLabel3.Text = "| " & DataGridView1.RowCount.ToString & " patient/s ont été listés comme potentiellement suspendus."

        ' The button deactivates checked rows, so it is only enabled when at least one row was
        ' listed.
        If DataGridView1.RowCount = 0 Then Btn_UpdateFileActive.Enabled = False Else Btn_UpdateFileActive.Enabled = True

        ' Column indexes follow the select list: patientid, actif, name, telport, DatePremConsult
        ' twice, nom, V3_notes, nom. Columns 5, 6 and 8 are placeholders that GetExtraCell
        ' overwrites. If no table was bound, indexing throws, and the empty Catch skips the rest
        ' of the layout so the cursor is still reset.
        Try
            With DataGridView1
                .Columns(0).HeaderText = "ID"
                .Columns(0).Visible = False
                ' Column 1 is the only editable column and holds actif. Every listed patient is
                ' active, so each row starts checked, and Btn_UpdateFileActive_Click deactivates
                ' each row still checked.
                .Columns(1).HeaderText = "File active"
                .Columns(2).HeaderText = "Nom Prénom"
                .Columns(2).ReadOnly = True
                .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(3).HeaderText = "Téléphone"
                .Columns(3).ReadOnly = True
                .Columns(4).HeaderText = "Date d'entrée"
                .Columns(4).ReadOnly = True
                .Columns(5).HeaderText = "Dernière consultation"
                .Columns(5).ReadOnly = True
                .Columns(6).HeaderText = "Séances"
                .Columns(6).ReadOnly = True
                .Columns(7).HeaderText = "Mots clés"
                .Columns(7).ReadOnly = True
                .Columns(8).HeaderText = "Type de prise en charge"
                .Columns(8).ReadOnly = True
            End With
            ' Column 7 (V3_notes) takes the remaining width of the grid.
            DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
            DataGridView1.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            DataGridView1.RowHeadersVisible = False
            DataGridView1.AllowUserToOrderColumns = True
        Catch ex As Exception

        End Try

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub formLogRDV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitialiseDataGridview()
    End Sub

    ''' <summary>
    ''' Keeps active patients whose most recent consultation is more than Jours_sans_consultation
    ''' days old. Each active patient costs one count query and one max-date query, and the progress
    ''' bar on Consultations advances once per patient.
    ''' </summary>
    Private Function GetOldPatient() As Boolean
        Dim Trop_de_patients As Boolean = False
        Dim LastConsult As Date
        Dim DeltaDays As Integer
        Dim TodayDate As Date = Date.Today
        Dim PatientID As Integer
        Dim Patient_Sans_Consult As String = ""
        ' Each qualifying patient appends " or patientid=N". With none, the WHERE clause is just
        ' 1=2 and the final query returns no rows instead of failing on an empty condition.
        Dim condFA As String = "1=2 " 'Initilisé à false pour être sûr de ne rien remonter inopinément.
        Try
            Dim DS1 As DataSet
            Dim id As DataSet = connex("select patientID from Patientnew where actif=true")
            Consultations.ProgressBarConsultation.Maximum = id.Tables(0).Rows.Count
            Consultations.ProgressBarConsultation.Minimum = 0
            Consultations.ProgressBarConsultation.Value = 0
            Consultations.ProgressBarConsultation.Visible = True
            For Each row As DataRow In id.Tables(0).Rows
                PatientID = row(0)
                With Consultations.ProgressBarConsultation
                    .Value += 1
                End With
                ' Patients with no consultation are never listed; their names are only collected
                ' to trigger the warning at the end.
                If read("select count(*) from consultationnew where patientID=" & PatientID) <> 0 Then
                    LastConsult = read("select max(dateconsult) from consultationnew where patientId=" & PatientID)
                    ' For example, a last consultation on the 1st with today being the 31st gives
                    ' 30 days, which is listed only if Jours_sans_consultation is below 30.
                    DeltaDays = CInt(DateDiff(DateInterval.Day, LastConsult, TodayDate))
                    If DeltaDays > Jours_sans_consultation Then
                        ' The 1600-character cap bounds the SQL text. With three-digit IDs each
                        ' clause is 17 characters, so 94 patients fit (appended while the length
                        ' is still under 1600, reaching 4 + 94 × 17 = 1602). Later patients are
                        ' dropped, and Trop_de_patients tells the user to repeat the procedure.
                        If condFA.Length < 1600 Then
                            condFA &= " or patientid=" & PatientID
                        Else
                            Trop_de_patients = True
                        End If
                    End If
                Else
                    Patient_Sans_Consult &= read("select nom+' '+prenom from patientnew where patientid=" & PatientID) & ", "
                End If
            Next
            Consultations.ProgressBarConsultation.Visible = False
            ' DatePremConsult and nom appear twice so that columns 5, 6 and 8 exist for
            ' GetExtraCell to overwrite.
            DS1 = connex("select patientid,actif, nom+' '+prenom, telport, DatePremConsult, DatePremConsult,nom, V3_notes, nom from patientnew where " & condFA & " order by nom asc")
            Try
                DataGridView1.DataSource = DS1.Tables(0)
            Catch ex As Exception
                MsgBox("Oups, une erreur est survenue. Consulter le journal." & ErrorToString)
                ClassVelriNix.log("Une erreur de type <" & ErrorToString() & "> est survenue dans la fonction GetOldPatient.")
                Return False
            End Try
            ' GetExtraCell must run before Cells(8) is read, because until then that cell holds
            ' nom rather than the therapy label.
            For i = 0 To DataGridView1.Rows.Count - 1
                GetExtraCell(i)
                DataGridView1.Rows(i).Cells(3).Value = telephone_mask(DataGridView1.Rows(i).Cells(3).Value)
                Dim typePar As String
                typePar = (DataGridView1.Rows(i).Cells(8).Value).ToString

                ' A therapy label containing CPAM, EEP or APS colours the whole row red.
                If typePar.Contains("CPAM") Or typePar.Contains("EEP") Or typePar.Contains("APS") Or typePar.Contains("APS") Then DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.Red
            Next
            If DataGridView1.RowCount = 0 Then
                Label_info.Text = "Tous les patients de votre file active ont été vu dans les " & Jours_sans_consultation.ToString & " derniers jours."
            Else
                If DataGridView1.RowCount = 1 Then
                    Label_info.Text = "La dernière consultation du patient ci-dessous remonte à plus de " & Jours_sans_consultation.ToString & " jours  : "
                Else
                    Label_info.Text = "La dernière consultation des " & DataGridView1.RowCount.ToString & " patients ci-dessous remonte à plus de " & Jours_sans_consultation.ToString & " jours  : "
                End If
            End If
            If Trop_de_patients Then MsgBox("Il y a trop de patients dans votre file active." & vbNewLine & "Il faudra refaire cette procédure plusieurs fois jusqu'à ce qu'il n'y ait plus cette alerte.", MsgBoxStyle.Exclamation, "Gestion de votre file active.")
            ' The accumulated names only decide whether this warning appears; they are never
            ' displayed.
            If Patient_Sans_Consult.Length > 5 Then MsgBox("Vous avez des patients sans consultation. Vous pouvez utiliser la fenêtre Option du fichier, dans l'onglet Base de données pour obtenir la liste de ces patients.", MsgBoxStyle.Exclamation, "Patient sans consultation !")
            Return True
        Catch ex As Exception
            MsgBox("Oups, une erreur est survenue. Consulter le journal." & ErrorToString)
            ClassVelriNix.log("Une erreur de type <" & ErrorToString() & "> est survenue dans la fonction GetOldPatient.")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Keeps active patients whose name matches no entry in caleventsDistant. Each patient is
    ''' compared against every entry, so the work grows with patients times entries.
    ''' </summary>
    Private Function GetLostPatient() As Boolean
        Dim Trop_de_patients As Boolean = False
        Dim strEvent, nom_et_prenom As String
        Dim nom_trouve As String = ""
        Dim i As Integer
        Dim DS1 As DataSet
        Dim Match As Boolean

        Try
            DS1 = connex("select patientid,nom+' '+prenom from patientnew where actif=true order by nom asc")
            Dim condFA As String = "1=2 " 'Initialisé à false pour être sûr de ne rien ramener inopinément
            Consultations.ProgressBarConsultation.Maximum = DS1.Tables(0).Rows.Count
            Consultations.ProgressBarConsultation.Minimum = 0
            Consultations.ProgressBarConsultation.Value = 0
            Consultations.ProgressBarConsultation.Visible = True

            'Dés le niveau SQL, je supprime ceux qui n'ont pas de RDV proche.
            For i = 0 To DS1.Tables(0).Rows.Count - 1
                Match = False
                With Consultations.ProgressBarConsultation
                    .Value += 1
                End With
                For Each strEvent In caleventsDistant
                    ' Strict mode removes spaces from both sides and compares case-insensitively,
                    ' so patient "Smith John" matches entry "SMITH JOHN".
                    If My.Settings.SyncMatch = True Then 'Recherche stricte nom + prenom
                        If String.Compare(strEvent.ToString.Replace(" ", ""), DS1.Tables(0).Rows(i)(1).ToString.Replace(" ", ""), True) = 0 Then Match = True
                    Else 'Recherche des patients dont on a un RDV.
                        ' Loose mode lowercases both sides, and Like with the appended * requires
                        ' the patient name to start with the entry text. Entry "smith" matches
                        ' patient "Smith John", but an entry with extra text after the name does
                        ' not.
                        If DS1.Tables(0).Rows(i)(1).ToString.ToLower Like strEvent.ToString.ToLower & "*" Then Match = True
                    End If
                Next

                If Not Match Then
                    ' Uses the same 1=2 seed and the same 1600-character cap as GetOldPatient.
                    If condFA.Length < 1600 Then
                        condFA &= " or patientid=" & DS1.Tables(0).Rows(i)(0).ToString
                    Else
                        Trop_de_patients = True
                    End If
                End If
            Next
            Consultations.ProgressBarConsultation.Visible = False
            DS1 = connex("select patientid,actif, nom+' '+prenom, telport, DatePremConsult, DatePremConsult,nom, V3_notes, nom from patientnew where " & condFA & " order by nom asc")
            Try
                ' Unlike GetOldPatient, a binding error here does not return; the loop below then
                ' runs over whatever rows the grid holds.
                DataGridView1.DataSource = DS1.Tables(0)
            Catch ex As Exception
                MsgBox("Oups, une erreur est survenue. Consulter le journal." & ErrorToString)
                ClassVelriNix.log("Une erreur de type <" & ErrorToString() & "> est survenue dans la fonction GetOldPatient.")
            End Try

            For i = 0 To DataGridView1.Rows.Count - 1
                GetExtraCell(i)
                DataGridView1.Rows(i).Cells(3).Value = telephone_mask(DataGridView1.Rows(i).Cells(3).Value)
                Dim typePar As String
                typePar = (DataGridView1.Rows(i).Cells(8).Value).ToString

                If typePar.Contains("CPAM") Or typePar.Contains("EEP") Or typePar.Contains("APS") Or typePar.Contains("APS") Then DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.Red
            Next

            If DataGridView1.RowCount = 0 Then
                Label_info.Text = "Tous les patients de votre file active ont un rendez-vous."
            Else
                If DataGridView1.RowCount = 1 Then
                    Label_info.Text = "Il n'y a pas de rendez-vous dans votre agenda pour le patient ci-dessous."
                Else
                    Label_info.Text = "Il n'y a pas de rendez-vous dans votre agenda pour les " & DataGridView1.RowCount.ToString & " patients ci-dessous."
                End If
            End If
            If Trop_de_patients Then MsgBox("Il y a trop de patients dans votre file active." & vbNewLine & "Il faudra refaire cette procédure plusieurs fois jusqu'à ce qu'il n'y ait plus cette alerte.", MsgBoxStyle.Exclamation, "Gestion de votre file active.")
            Return True
        Catch ex As Exception
            MsgBox("Oups, une erreur est survenue. Consulter le journal." & ErrorToString)
            ClassVelriNix.log("Une erreur de type <" & ErrorToString() & "> est survenue dans la fonction GetLostPatient.")
            ClassVelriNix.log("Erreur dans GetLostPatient : " + ex.Message)
            ' The progress bar is hidden here because the exception may arise inside the loop,
            ' before the normal hide runs.
            Consultations.ProgressBarConsultation.Visible = False
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as a String. Any exception, such as an empty
    ''' result, yields "0". Callers rely on this for counts, and GetExtraCell relies on it to reach
    ''' its no-consultation message.
    ''' </summary>
    Public Shared Function SQL_result(ByVal requete As String) As String
        Dim Resultat As String
        Try
            Dim DS As DataSet = connex(requete)
            Resultat = (DS.Tables(0).Rows(0)(0))
        Catch ex As Exception
            Resultat = "0"
        End Try
        Return Resultat
    End Function

    ''' <summary>
    ''' Fills the placeholder columns of one grid row with four queries: the last consultation date
    ''' (first row of a descending sort), the consultation count, and the therapy label looked up by
    ''' the patient's therapie index.
    ''' </summary>
    Private Function GetExtraCell(gridRow As Integer) As Boolean
        Dim PatientID As Integer = DataGridView1.Rows(gridRow).Cells(0).Value
        Try
            Dim nom_et_prenom As String
            Dim Daty As Date
            Dim Label_TypePC As Integer
            With DataGridView1.Rows(gridRow)
                ' With no consultation, SQL_result returns "0", which CDate rejects. The Catch
                ' then names the patient, and columns 5, 6 and 8 keep their placeholder values.
                Daty = CDate(SQL_result("select DateConsult from consultationnew where patientid=" & PatientID & " order by dateconsult desc").ToString)
                .Cells(5).Value = Daty
                .Cells(6).Value = SQL_result("select count(*) from consultationnew where patientid=" & PatientID.ToString)
                Label_TypePC = CInt(SQL_result("select therapie from patientnew where patientid=" & PatientID))
                .Cells(8).Value = SQL_result("select label_therapie from therapie where idx=" & Label_TypePC)
            End With
        Catch ex As Exception
            Dim nom_et_prenom As String = SQL_result("select nom+' '+prenom from patientnew where patientid=" & PatientID)
            MsgBox("Il n'y a pas de consultation pour le patient " & nom_et_prenom & vbNewLine & "Ajoutez une consultation pour ce patient.", MsgBoxStyle.Exclamation, "Patient sans consultation !")

        End Try
    End Function

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.ColumnIndex = 1 Then
            If sender.SelectedCells(1).Value Then
                sender.SelectedCells(1).Value = False
            Else
                sender.SelectedCells(1).Value = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Deactivates every checked row, then writes one comma-separated line per patient through
    ''' Mailslog, between a dated header and an end marker.
    ''' </summary>
    Private Sub Btn_UpdateFileActive_Click(sender As Object, e As EventArgs) Handles Btn_UpdateFileActive.Click
        Cursor.Current = Cursors.WaitCursor
        Dim i, selection As Integer
        Dim selectionTEXT, civilite, patientmail As String
        selection = 0
        selectionTEXT = ""
        patientmail = ""
        Mailslog("[ Patients sortis de la file active le " & Date.Now.Date & " - " & Date.Now.Hour.ToString & "]")
        Mailslog("email, M/Mme nom prenom, nombre de consultations, type de prise en charge")

        For i = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).Cells(1).Value = True Then
                connex("update patientnew set actif=false where patientid=" & DataGridView1.Rows(i).Cells(0).Value)
                selection += 1
                ' construction de la ligne d'information
                patientmail = SQL_result("select eMail from patientnew where patientid=" & DataGridView1.Rows(i).Cells(0).Value)
                civilite = SQL_result("select Sexe from patientnew where patientid=" & DataGridView1.Rows(i).Cells(0).Value)
                ' Sexe "F" gives Mme; any other value, including the "0" SQL_result returns on
                ' failure, gives M.
                If civilite = "F" Then
                    patientmail &= ",Mme "
                Else
                    patientmail &= ",M. "
                End If
                patientmail &= SQL_result("select nom+' '+prenom from patientnew where patientid=" & DataGridView1.Rows(i).Cells(0).Value)
                ' The count and therapy label come from the grid cells GetExtraCell filled, not
                ' from a new query.
                patientmail += "," + DataGridView1.Rows(i).Cells(6).Value
                patientmail += "," + DataGridView1.Rows(i).Cells(8).Value
                Mailslog(patientmail)
            End If
        Next
        Mailslog("[Fin de la liste]")
        MsgBox("Les " & selection.ToString & " patients sélectionnés sont désormais marqués suspendus (Inactifs).", MsgBoxStyle.Information, "Mise à jour de la file active")
        ' Rebuilding reruns the whole search. Deactivated patients are no longer active, so they
        ' drop out of the list.
        InitialiseDataGridview()
        Cursor.Current = Cursors.Default

    End Sub
End Class
