Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

Partial Public Class ensemble
    Inherits System.Windows.Forms.Form

    Public Shared Function AffichePatient_Diag(ByVal code As String, ByVal axe As String) As Boolean

        Dim dts As DataSet
        Dim j As Integer
        Dim patientID As String

        Dim ccpt As String
        ' The combo value is read as a year; 0 means no filter. With 2015 selected the condition
        ' becomes " year(DatePremConsult) >= 2015". Otherwise " 1=1" keeps the trailing "and" in
        ' the query valid.
        Dim i As Integer = Global.VelriNix.ensemble.ComboBoxStatAn.SelectedItem
        If i <> 0 Then
            ccpt = " year(DatePremConsult) >= " + i.ToString
        Else
            ccpt = " 1=1"
        End If

        ' axe is inserted as a column name as it stands, and code is quoted with its apostrophes
        ' doubled. Only the first three selected columns are read below.
        dts = SQL.connex("SELECT PatientID, Nom+' '+prenom, datepremconsult,patientid,patientid FROM PatientNew WHERE " & axe & " ='" & Replace(code, "'", "''") & "' and " + ccpt)
        ' When no patient matches, the grid keeps its previous content.
        If (dts.Tables(0).Rows.Count = 0) Then
            Return False
        End If

        With Global.VelriNix.ensemble.DataGridViewStat
            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
            .ReadOnly = True
            ' The hidden "open" column holds the patient ID for each row, so a row can be traced
            ' back to its patient.
            .Columns.Add("open", "open")
            .Columns.Add("Nom", "Nom")
            .Columns.Add("PremConsult", "Première consultation")
            .Columns.Add("Dernière séance", "Dernière séance")
            .Columns.Add("Nbre de séances", "Nombre de séances")


            With Global.VelriNix.ensemble.ProgressBarStat
                .Minimum = 0
                ' The maximum is count - 1 because the loop below sets the value to each index
                ' from 0. The last row therefore fills the bar exactly.
                .Maximum = dts.Tables(0).Rows.Count - 1
            End With
            For j = 0 To dts.Tables(0).Rows.Count - 1
                Global.VelriNix.ensemble.ProgressBarStat.Value = j
                patientID = dts.Tables(0).Rows(j)(0).ToString
                ' The first ten characters of the date text are kept, so "12/03/2019 00:00:00"
                ' shows as "12/03/2019". Each row runs two more queries, through lastConsult and
                ' nSeances.
                .Rows.Add(dts.Tables(0).Rows(j)(0).ToString, dts.Tables(0).Rows(j)(1).ToString, dts.Tables(0).Rows(j)(2).ToString.Substring(0, 10), lastConsult(patientID), nSeances(patientID))
            Next

            .Columns(0).Visible = False
            .AutoResizeColumnHeadersHeight()
            .AutoResizeColumns()
            ' Column 1 is the name column; the hidden column 0 takes no room.
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray

        End With

    End Function


    ''' <summary>
    ''' The query orders the patient's consultations newest first, so the leading row holds the
    ''' latest date. Any failure is shown as the text "Erreur!" in the grid cell instead of stopping
    ''' the whole listing.
    ''' </summary>
    Public Shared Function lastConsult(ByVal idx As String) As String
        Try
            lastConsult = SQL.read("select dateconsult from consultationnew where patientid=" + idx + " order by dateconsult desc")
        Catch ex As Exception
            lastConsult = "Erreur!"
        End Try
    End Function


    ''' <summary>
    ''' Counts every consultation of the patient, with no year filter. On any error the string "0"
    ''' converts to the Integer 0.
    ''' </summary>
    Public Shared Function nSeances(ByVal idx As String) As Integer
        Try
            nSeances = ClassVelriNix.StringToInteger(SQL.read("select count(*) from consultationnew where patientid=" + idx))
        Catch ex As Exception
            nSeances = "0"
        End Try
    End Function


    Private Sub OccurenceDesMotsClefsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OccurenceDesMotsClefsToolStripMenuItem.Click
        LoadKeyWordStat()
    End Sub

    ''' <summary>
    ''' Builds the keyword statistics table: one row per distinct keyword with its number of uses.
    ''' The grid is filled through LoadDataGridView, and a summary is prepended to BtnAbsent.Text so
    ''' earlier reports stay below it.
    ''' </summary>
    Private Sub LoadKeyWordStat()
        ' listkeyword must be refilled first; everything below reads it.
        getAllKeyWords()
        ' With fewer than two keywords in total, only the message is shown and no table is built.
        If (listkeyword.Count < 2) Then
            MsgBox("Vous n'avez pas utilisé assez de mots clefs !")
            Return
        End If
        Dim uniquekeywords As List(Of String) = listkeyword.Distinct.ToList
        Dim dtt As New DataTable
        dtt.Columns.Add("keywords")
        dtt.Columns.Add("occurences", GetType(Integer))
        Dim i As Integer
        For i = 0 To uniquekeywords.Count - 1
            ' occur scans the whole list once per distinct keyword. For the list {"a","b","a"},
            ' "a" gets 2 and "b" gets 1.
            dtt.Rows.Add(uniquekeywords(i).ToString, occur(uniquekeywords(i).ToString, listkeyword))
        Next
        LoadDataGridView(dtt)
        BtnAbsent.Text = "UTILISATION DES MOTS-CLEFS " & Chr(13) + Chr(10) & "La base de données contient " & uniquekeywords.Count & " mots clefs distincts." & Chr(13) + Chr(10) & listkeyword.Count & " mots clefs sont utilisés dans la bases de données." & Chr(13) + Chr(10) + BtnAbsent.Text
    End Sub

    ''' <summary>
    ''' Counts exact, case-sensitive matches of myItem in tableau by a full linear scan. An empty
    ''' list gives 0.
    ''' </summary>
    Public Shared Function occur(ByVal myItem As String, ByVal tableau As List(Of String)) As Integer
        occur = 0
        Dim j As Integer
        For j = 0 To tableau.Count - 1
            If myItem = tableau(j).ToString Then occur += 1
        Next
        Return occur
    End Function

    ''' <summary>
    ''' Rebuilds listkeyword from every non-empty V3_notes field. The field is split on commas and
    ''' each piece is trimmed. Clearing first stops repeated clicks from counting the same notes
    ''' twice. "a, b,,c" adds "a", "b", "" and "c", so empty pieces are counted too.
    ''' </summary>
    Private Sub getAllKeyWords()
        listkeyword.Clear()
        Dim i, j As Integer
        Dim dts As DataSet
        Dim arraykeyword() As String
        dts = SQL.connex("SELECT V3_notes from patientnew where V3_notes<>'' ")
        For i = 0 To dts.Tables(0).Rows.Count - 1
            arraykeyword = Split(dts.Tables(0).Rows(i)(0).ToString, ",")
            For j = 0 To UBound(arraykeyword)
                listkeyword.Add(arraykeyword(j).Trim)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Binds dtt to the statistics grid. Because AutoGenerateColumns is on, the grid takes its
    ''' columns from the table; that is why the old columns are cleared before binding.
    ''' </summary>
    Private Sub LoadDataGridView(ByVal dtt As DataTable)
        With DataGridViewStat

            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
            .ReadOnly = True

            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowsDefaultCellStyle.ForeColor = Color.Black
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .AutoGenerateColumns = True
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
            .BackgroundColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle
            .DataSource = dtt

            ' Column 0 exists only after binding, so this must follow the DataSource assignment.
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .AutoResizeColumns()

        End With
    End Sub


    ''' <summary>
    ''' Lists, for each row of the therapie table, how many patients carry that idx in their
    ''' therapie field. The share is measured against all patients that pass the same year filter.
    ''' </summary>
    Private Sub RépartitionParThérapieouApprocheThérapeutiqueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RépartitionParThérapieouApprocheThérapeutiqueToolStripMenuItem.Click

        Dim i As Integer = ComboBoxStatAn.SelectedItem
        Dim ccpt As String
        If i <> 0 Then
            ccpt = " year(DatePremConsult) >= " + i.ToString
        Else
            ccpt = " 1=1"
        End If

        Dim dts As DataSet = SQL.connex("select idx, label_therapie from therapie")
        Dim itherapie As String
        Dim label_therapie As String
        Dim nbpatient As String
        Dim n As Integer
        ' tot uses the same year condition as the per-therapy counts, so the shares refer to the
        ' same set of patients.
        Dim tot As Integer = CInt(SQL.read("select count(*) from patientnew where " + ccpt))
        Dim j As Integer

        ' Without any therapie rows nothing is drawn and the report text is left unchanged.
        If dts.Tables(0).Rows.Count = 0 Then Exit Sub

        ' The new heading goes on top of the existing report text, so successive statistics pile
        ' up newest first.
        BtnAbsent.Text = "REPARTITION PAR REFERENTIEL THERAPEUTIQUE DEPUIS " + i.ToString + Chr(13) + Chr(10) + Chr(13) + Chr(10) & BtnAbsent.Text

        With DataGridViewStat


            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
            .ReadOnly = True

            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowsDefaultCellStyle.ForeColor = Color.Black
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .AutoGenerateColumns = True
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
            .BackgroundColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle

            ' No DataSource is set here, so these three unbound columns are the only ones shown.
            .Columns.Add("therapie", "Référentiel")
            .Columns.Add("pourcentage", "Pourcentage")
            .Columns.Add("n", "Nombre de patients")

            For j = 0 To dts.Tables(0).Rows.Count - 1
                itherapie = dts.Tables(0).Rows(j)(0).ToString
                label_therapie = dts.Tables(0).Rows(j)(1).ToString
                ' idx is inserted unquoted, so therapie is compared as a number.
                nbpatient = SQL.read("select count(*) from patientnew where therapie=" + itherapie + " and " + ccpt)
                n = ClassVelriNix.StringToInteger(nbpatient)
                ' The share is n / tot * 100, rounded to one decimal. For 7 patients out of 40 it
                ' gives "17.5 %". The third cell keeps the plain integer count.
                .Rows.Add(label_therapie, Round(n / tot * 100, 1) & " %", n)
            Next
            ' The percentage is stored as text such as "17.5 %", so sorting it would be
            ' alphabetical; sorting is switched off for that column.
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .AutoResizeColumns()
        End With
    End Sub

    ''' <summary>
    ''' Same procedure as the therapy breakdown. It reads the diagnostic table and counts patients
    ''' by their mydiag field.
    ''' </summary>
    Private Sub RépartitionParDiagnosticPersonnaliséhorsDSMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RépartitionParDiagnosticPersonnaliséhorsDSMToolStripMenuItem.Click

        Dim i As Integer = ComboBoxStatAn.SelectedItem
        Dim ccpt As String
        If i <> 0 Then
            ccpt = " year(DatePremConsult) >= " + i.ToString
        Else
            ccpt = " 1=1"
        End If

        Dim dts As DataSet = SQL.connex("select idx, label_mydiag from diagnostic")
        Dim itherapie As String
        Dim label_therapie As String
        Dim nbpatient As String
        Dim n As Integer
        Dim tot As Integer = CInt(SQL.read("select count(*) from patientnew where " + ccpt))
        Dim j As Integer

        If dts.Tables(0).Rows.Count = 0 Then Exit Sub

        BtnAbsent.Text = "REPARTITION PAR 'MON DIAGNOSTIC' (hors DSM) DU PATIENT DEPUIS " + i.ToString + Chr(13) + Chr(10) + Chr(13) + Chr(10) & BtnAbsent.Text


        With DataGridViewStat


            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
            .ReadOnly = True

            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowsDefaultCellStyle.ForeColor = Color.Black
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .AutoGenerateColumns = True
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
            .BackgroundColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle

            .Columns.Add("diagnostic", "Mon diagnostic")
            .Columns.Add("pourcentage", "Pourcentage")
            .Columns.Add("n", "Nombre de patients")

            For j = 0 To dts.Tables(0).Rows.Count - 1
                itherapie = dts.Tables(0).Rows(j)(0).ToString
                label_therapie = dts.Tables(0).Rows(j)(1).ToString
                ' The mydiag value is compared unquoted, as a number.
                nbpatient = SQL.read("select count(*) from patientnew where mydiag=" + itherapie + " and " + ccpt)
                n = ClassVelriNix.StringToInteger(nbpatient)
                .Rows.Add(label_therapie, Round(n / tot * 100, 1) & " %", n)
            Next
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .AutoResizeColumns()
        End With

    End Sub

    ''' <summary>
    ''' Same procedure, applied to the origines table. Here the key codeorigine is text.
    ''' </summary>
    Private Sub RépartitionParOrigineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RépartitionParOrigineToolStripMenuItem.Click
        Dim i As Integer = ComboBoxStatAn.SelectedItem
        Dim ccpt As String
        If i <> 0 Then
            ccpt = " year(DatePremConsult) >= " + i.ToString
        Else
            ccpt = " 1=1"
        End If

        Dim dts As DataSet = SQL.connex("select codeorigine, libelleorigine from origines")
        Dim elmt As String
        Dim label_elmt As String
        Dim nbpatient As String
        Dim n As Integer
        Dim tot As Integer = CInt(SQL.read("select count(*) from patientnew where " + ccpt))
        Dim j As Integer

        If dts.Tables(0).Rows.Count = 0 Then Exit Sub

        BtnAbsent.Text = "REPARTITION PAR ORIGINE DU PATIENT DEPUIS " + i.ToString + Chr(13) + Chr(10) + Chr(13) + Chr(10) & BtnAbsent.Text

        With DataGridViewStat

            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
            .ReadOnly = True

            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowsDefaultCellStyle.ForeColor = Color.Black
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .AutoGenerateColumns = True
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
            .BackgroundColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle

            .Columns.Add("origine", "Origine du patient")
            .Columns.Add("pourcentage", "Pourcentage")
            .Columns.Add("n", "Nombre de patients")

            For j = 0 To dts.Tables(0).Rows.Count - 1
                elmt = dts.Tables(0).Rows(j)(0).ToString
                label_elmt = dts.Tables(0).Rows(j)(1).ToString
                ' Unlike the numeric keys in the other breakdowns, codeorigine is quoted, with its
                ' apostrophes doubled.
                nbpatient = SQL.read("select count(*) from patientnew where codeorigine='" + Replace(elmt, "'", "''") + "' and " + ccpt)
                n = ClassVelriNix.StringToInteger(nbpatient)
                .Rows.Add(label_elmt, Round(n / tot * 100, 1) & " %", n)
            Next
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .AutoResizeColumns()
        End With
    End Sub


    ''' <summary>
    ''' Writes the male/female counts and shares into the report text instead of the grid.
    ''' </summary>
    Private Sub RépartitionParSexeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RépartitionParSexeToolStripMenuItem.Click
        Dim i As Integer = ComboBoxStatAn.SelectedItem
        Dim ccpt As String
        If i <> 0 Then
            ccpt = " year(DatePremConsult) >= " + i.ToString
        Else
            ccpt = " 1=1"
        End If

        Dim tot As Integer = ClassVelriNix.StringToInteger(SQL.read("select count(*) from patientnew where " + ccpt))
        Dim n1 As Integer = ClassVelriNix.StringToInteger(SQL.read("select count(*) from patientnew where sexe ='H' and " + ccpt))
        ' Only the values 'H' and 'F' are counted. Patients with any other sexe value fall into
        ' tot only, so the two shares can add up to less than 100 %. With tot 50 and 20 'H' rows,
        ' men show "20 (40 %)".
        Dim n2 As Integer = ClassVelriNix.StringToInteger(SQL.read("select count(*) from patientnew where sexe ='F' and " + ccpt))

        BtnAbsent.Text = "REPARTITION PAR SEXE : " + Chr(13) + Chr(10) + _
        "Hommes : " & n1 & " (" & Round(n1 / tot * 100, 1) & " %)" + Chr(13) + Chr(10) + _
        "Femmes : " & n2 & " (" & Round(n2 / tot * 100, 1) & " %)" + Chr(13) + Chr(10) + Chr(13) + Chr(10) & BtnAbsent.Text
    End Sub

    Private Sub RépartitionParAgeToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim i As Integer = ComboBoxStatAn.SelectedItem
        Dim ccpt As String
        If i <> 0 Then
            ccpt = " year(DatePremConsult) >= " + i.ToString
        Else
            ccpt = " 1=1"
        End If

    End Sub

    ''' <summary>
    ''' The wait cursor covers the slow per-patient loop. The chart is hidden afterwards so the grid
    ''' with the results is visible.
    ''' </summary>
    Private Sub solde_patient_Click(sender As Object, e As EventArgs) Handles solde_patient.Click
        Me.Cursor = Cursors.WaitCursor
        solde_patient_sub()
        Me.Cursor = Cursors.Default
        If Chart1.Visible = True Then Chart1.Visible = False
    End Sub

    ''' <summary>
    ''' Fills Dataensemble with one row per patient who has consultations matching the name and
    ''' period filters. Each row holds the name, the balance from SQL.balance over that period, and
    ''' the total consultation count. Each patient costs three queries plus the balance call.
    ''' </summary>
    Private Sub solde_patient_sub()

        Dataensemble.DataSource = Nothing
        LivreDeCompte = False
        Dataensemble.Columns.Clear()
        Dataensemble.Rows.Clear()

        Dim i As Integer = 0
        Dim idpatient As Integer
        Dim nombredeseances As Integer
        Dim nom As String
        Dim solde As String
        ' The same filter text is passed to SQL.balance. List_PatientID rebuilds it on its own
        ' call, which also rewrites the search box again.
        Dim ccpt As String = clauseWhereForBalance()
        Dim dts As DataSet = List_PatientID()
        ' The grid binds a table, so that the export (TSB_ExportXLS) finds it in DataSource.
        Dim table As New DataTable
        table.Columns.Add("Nom Prénom")
        table.Columns.Add("Solde (sur la période sélectionnée)")
        table.Columns.Add("Nombre total de consultations")

        With Dataensemble
            ' Binding before the rows are added lets the grid build its three columns from the
            ' table; rows added to the table later appear in the grid.
            .DataSource = table

            .AutoResizeColumns()

            ' All three columns are first sized to their cells and fixed. The last one is then
            ' switched to fill the remaining width.
            For i = 0 To 2
                .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(i).Resizable = DataGridViewTriState.False
            Next
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            .AllowUserToAddRows = False
            .AlternatingRowsDefaultCellStyle.BackColor = Color.PaleTurquoise

        End With

        With ToolStripProgressBar1
            .Visible = True
            .Minimum = 0
            ' The maximum equals the row count because the value is raised before each row. With 3
            ' patients the bar reads 1, 2, 3 and ends full.
            .Maximum = dts.Tables(0).Rows.Count
            .Value = 0
        End With

        For i = 0 To dts.Tables(0).Rows.Count - 1

            ToolStripProgressBar1.Value += 1

            ' The first column of List_PatientID's result is the distinct patientid.
            idpatient = dts.Tables(0).Rows(i)(0)
            nom = SQL.read("select nom+' '+prenom from patientNew where patientid=" & idpatient.ToString)
            solde = SQL.balance(idpatient, ccpt).ToString
            ' This count is not limited to the selected period, unlike the balance.
            nombredeseances = SQL.read("select count(*) from consultationnew where patientid=" & idpatient.ToString)

            table.Rows.Add(nom, solde, nombredeseances)

        Next

        ToolStripProgressBar1.Visible = False
        Lab_recherche_recette.Text = " Solde pour les " & dts.Tables(0).Rows.Count.ToString & " patients filtrés."


    End Sub

    ''' <summary>
    ''' Builds the extra conditions for consultationnew, each beginning with " and ", so they can be
    ''' appended after an always-true "where 1". An empty string means no name or date filter.
    ''' </summary>
    Private Function clauseWhereForBalance() As String

        clauseWhereForBalance = ""
        ' The cleaned text is written back to the box, so the user sees exactly what is searched.
        TSB_quibox.Text = ClassVelriNix.CleanText(TSB_quibox.Text)
        If TSB_quibox.Text <> "" Then
            Dim leftstring As String
            leftstring = Replace(TSB_quibox.Text, "'", "''")
            ' The match is a substring search on Nom: "dup" matches any name containing it.
            clauseWhereForBalance &= " and PatientID in (select PatientID from PatientNew where Nom like '%" & leftstring & "%')"
        End If

        ' Any combo entry other than the two special labels is taken to be a year and compared
        ' with year(DateConsult).
        If TSC_annee.SelectedItem.ToString <> langue.label(448) And TSC_annee.SelectedItem.ToString <> langue.label(449) Then
            clauseWhereForBalance &= " and year(DateConsult) = " & TSC_annee.SelectedItem.ToString
        End If

        ' This entry uses the two date pickers. They are formatted Year/Month/Day between #
        ' delimiters, for example #2021/3/7#. Selecting langue.label(448) adds no date condition
        ' at all.
        If TSC_annee.SelectedItem.ToString = langue.label(449) Then
            Dim s1 As String = Choix_date1.Value.Year & "/" & Choix_date1.Value.Month & "/" & Choix_date1.Value.Day
            Dim s2 As String = Choix_date2.Value.Year & "/" & Choix_date2.Value.Month & "/" & Choix_date2.Value.Day
            clauseWhereForBalance &= " and (DateConsult between #" & s1 & "# and #" & s2 & "# ) "
        End If

    End Function

    Private Function List_PatientID() As DataSet
        ' "where 1" is always true, so the clauses returned by clauseWhereForBalance can be
        ' appended as they are. A patient with several matching consultations appears once.
        Dim req As String = "select distinct patientid from consultationNew where 1 " & clauseWhereForBalance()
        Return SQL.connex(req)
    End Function

    Private Sub ToolStripButton_caisse_Click(sender As Object, e As EventArgs) Handles ToolStripButton_caisse.Click
        ' The cash window opens only when ClassVelriNix.AdvancedUser is True; otherwise the click
        ' does nothing.
        If ClassVelriNix.AdvancedUser = False Then Exit Sub
        Global.VelriNix.caisse.Show()
    End Sub

    Private Sub ToolStripButtonChart_Click(sender As Object, e As EventArgs) Handles ToolStripButtonChart.Click
        If Chart1.Visible() Then
            Chart1.Visible = False
        Else
            Chart1.Visible = True
        End If

        ' The yearly chart is rebuilt on every toggle. The sender argument is not read by that
        ' handler, so 1 is passed.
        EvolutionDuCAParAnnéeToolStripMenuItem_Click(1, e)
    End Sub

    Private Sub ToolStripButton_dev_Click(sender As Object, e As EventArgs) Handles ToolStripButton_dev.Click

    End Sub

    ''' <summary>
    ''' A chart bound through EvolutionDuCAParAnnéeToolStripMenuItem_Click must be emptied and
    ''' unbound before points are added by hand. The flag records whether that binding is still in
    ''' place.
    ''' </summary>
    Private Sub checkDatasource()
        If Me.isDataSourceConnected Then
            Chart1.Series.Clear()
            Chart1.ChartAreas.Clear()
            Chart1.DataSource = ""
            Me.isDataSourceConnected = False
        End If
    End Sub

    ''' <summary>
    ''' Adds one spline series of twelve monthly values for the year chosen in ToolStripComboYear.
    ''' Several years can be overlaid, and a year already plotted is not added again.
    ''' </summary>
    Private Sub TraceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TraceToolStripMenuItem.Click
        checkDatasource()
        Dim i As Integer
        Dim item As String = ToolStripComboYear.SelectedItem.ToString
        ' An empty series list is taken to mean the chart has no area yet, for example after Clear
        ' or after checkDatasource.
        If Chart1.Series.Count = 0 Then
            Chart1.ChartAreas.Add("main")
        End If
        With Chart1.ChartAreas(0)
            .AxisX.MajorGrid.LineColor = Color.Black
            .AxisX.MinorGrid.LineColor = Color.DarkGray
            .AxisY.MajorGrid.LineColor = Color.Black
            .AxisY.MinorGrid.LineColor = Color.DarkGray
            .AxisY.MajorGrid.Interval = 1000
            .AxisY.MajorTickMark.Interval = 200
            .AxisX.MajorGrid.Interval = 1
            .AxisY.IsInterlaced = True
            .AxisY.InterlacedColor = Color.WhiteSmoke
            .AxisX.Interval = 1
        End With

        For i = 0 To Chart1.Series.Count.ToString - 1
            If Chart1.Series(i).Name = "Series1" Then Chart1.Series(i).IsVisibleInLegend = False
            ' Series names must be unique in the chart, so an already plotted year ends the
            ' procedure before Series.Add.
            If Chart1.Series(i).Name = item Then Exit Sub
        Next

        ' Groups the year's consultations by month, with the aggregate expression held in
        ' Typedevue_grah. Months without consultations are simply absent from the result.
        Dim dts As DataSet = SQL.read_dts("select month(dateconsult), " & Typedevue_grah & " from consultationnew where year(dateconsult)=" & item & " group by month(dateconsult)", item)

        Chart1.Series.Add(item)
        Chart1.Series(item).ChartType = SeriesChartType.Spline

        For i = 0 To 11
            ' _getItem fills absent months with 0, so the series always has twelve points.
            Chart1.Series(item).Points.AddXY(mois(i), _getItem(dts, i + 1))
        Next
    End Sub

    ''' <summary>
    ''' Linear search for the row whose first column equals the month; that row's second column is
    ''' returned as an Integer. For rows (3, 1200) and (5, 800), month 5 gives 800 and month 4 gives
    ''' 0.
    ''' </summary>
    Private Function _getItem(dts As DataSet, mois As Integer) As Integer
        Dim i As Integer
        For i = 0 To dts.Tables(0).Rows.Count - 1
            If dts.Tables(0).Rows(i)(0) = mois Then
                Return dts.Tables(0).Rows(i)(1)
            End If
        Next
        Return 0
    End Function

    Private Sub ClearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearToolStripMenuItem.Click
        ' The next trace then recreates its "main" area, since no series remain.
        Chart1.Series.Clear()
        Chart1.ChartAreas.Clear()
    End Sub




    ''' <summary>
    ''' Draws one value per year, for all years, by data binding instead of adding points.
    ''' </summary>
    Private Sub EvolutionDuCAParAnnéeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EvolutionDuCAParAnnéeToolStripMenuItem.Click
        Chart1.Series.Clear()
        Chart1.ChartAreas.Clear()
        Chart1.ChartAreas.Add("Evolve")

        Dim Sname As String
        ' The check box only changes the series name; the plotted value is always the expression
        ' in Typedevue_grah.
        If ParConsultationToolStripMenuItem.Checked Then
            Sname = "Consultations"
        Else
            Sname = "chiffre d'affaire"
        End If


        Chart1.Series.Add(Sname)
        Dim dts As DataSet = SQL.read_dts("select year(dateconsult) as an, " & Typedevue_grah & " as total from consultationnew group by year(dateconsult) order by year(dateconsult) asc", "datasource")
        Chart1.DataSource = dts.Tables(0)
        Chart1.Series(Sname).IsValueShownAsLabel = True '' inscrit la valeur
        ' The member names match the aliases "an" and "total" in the query.
        Chart1.Series(Sname).YValueMembers = "total"
        Chart1.Series(Sname).XValueMember = "an"
        Chart1.DataBind()
        ' Later hand-drawn charts see this flag and clear the bound chart first.
        Me.isDataSourceConnected = True
    End Sub

    ''' <summary>
    ''' Overlays three monthly series. The first is the best earlier year: the highest total among
    ''' all years except the current one. The second is the current year, with value labels. The
    ''' third is the worst year between the year selected in ToolStripComboYear and last year.
    ''' </summary>
    Private Sub ComparaisonÀPartirDeLaDateSélectionnéeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComparaisonÀPartirDeLaDateSélectionnéeToolStripMenuItem.Click
        checkDatasource()
        Chart1.Series.Clear()
        Chart1.ChartAreas.Clear()
        Chart1.DataSource = ""

        Chart1.ChartAreas.Add("comparaison")
        With Chart1.ChartAreas("comparaison")
            .AxisX.MajorGrid.LineColor = Color.Black
            .AxisX.MinorGrid.LineColor = Color.DarkGray
            .AxisY.MajorGrid.LineColor = Color.Black
            .AxisY.MinorGrid.LineColor = Color.DarkGray
            .AxisY.MajorGrid.Interval = 1000
            .AxisY.MajorTickMark.Interval = 200
            .AxisX.MajorGrid.Interval = 1
            .AxisY.IsInterlaced = True
            .AxisY.InterlacedColor = Color.WhiteSmoke
            .AxisX.Interval = 1
        End With

        ' Years are listed by total, highest first, and the year in the first row is taken as the
        ' best.
        Dim yearbest As String = SQL.read("select year(dateconsult), " & Typedevue_grah & " from consultationnew where year(dateconsult)<> year(now) group by year(dateconsult) order by " & Typedevue_grah & " desc")

        Dim startdate As String = ToolStripComboYear.SelectedItem
        Dim enddate As String = Now.Year - 1

        ' Years are listed lowest total first over the range from the selected year to last year,
        ' so the first row gives the worst year of that range.
        Dim yearworse As String = SQL.read("select year(dateconsult), " & Typedevue_grah & " from consultationnew where year(dateconsult) between " & startdate & " and " & enddate & " group by year(dateconsult) order by " & Typedevue_grah & " asc")

        Dim dtsbest As DataSet = SQL.read_dts("select month(dateconsult), " & Typedevue_grah & " as total from consultationnew where year(dateconsult)=" & yearbest & " group by month(dateconsult)", "Best")

        Dim dtsworse As DataSet = SQL.read_dts("select month(dateconsult), " & Typedevue_grah & " from consultationnew where year(dateconsult)=" & yearworse & " group by month(dateconsult)", "Worse")

        Dim dtsactual As DataSet = SQL.read_dts("select month(dateconsult), " & Typedevue_grah & " from consultationnew where year(dateconsult)=year(now) group by month(dateconsult)", "Actual")

        Dim i As Integer
        Dim item As String = yearbest & "(meilleur)"
        Chart1.Series.Add(item)
        ' Twelve points, each on its own month (a month without sessions counts 0).
        For i = 0 To 11
            Chart1.Series(item).Points.AddXY(mois(i), _getItem(dtsbest, i + 1))
        Next
        ' The current year is named by its plain number, while the other two carry a suffix. A
        ' best or worst year cannot reuse the current year's series name, because both queries
        ' leave out the current year.
        item = Year(Date.Now).ToString
        Chart1.Series.Add(item)
        Chart1.Series(item).IsValueShownAsLabel = True '' inscrit la valeur
        For i = 0 To 11
            Chart1.Series(item).Points.AddXY(mois(i), _getItem(dtsactual, i + 1))
        Next
        ' The "(pire)" suffix keeps this name distinct from the best series even when both queries
        ' return the same year.
        item = yearworse & "(pire)"
        Chart1.Series.Add(item)
        For i = 0 To 11
            Chart1.Series(item).Points.AddXY(mois(i), _getItem(dtsworse, i + 1))
        Next
    End Sub
End Class
