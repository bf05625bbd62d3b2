' Maintains the comma-separated keyword lists stored per patient in the V3_notes column. It
' gathers every keyword across patients, counts how often each occurs for a statistics grid, and
' removes keywords across all patients. Removal by count builds the count table, picks the
' keywords whose count matches, and sends each to V3Note_replaceInAllpatient with an empty
' replacement. That method finds candidate patients, V3notes_replace rebuilds each patient's list,
' and UpdateV3Notes writes it back, with failures setting Erreur_GestionMotCles. The remaining
' handlers refresh autocomplete for the expression and replacement boxes and open training videos.
Imports VelriNix.ClassVelriNix
Imports VelriNix.LetterClass
Imports VelriNix.SQL

Partial Public Class frmPreference
    Inherits System.Windows.Forms.Form

#Region "Gestion des mots clés"
    'replace, supprime une mots clé ou retourne une erreur s'il en existe! 

    Private Sub Supprime_keywords(ByVal occurence As Integer)


        Dim all_kwds As New List(Of String)
        all_kwds = getAllKeyWords()
        ' Distinct keeps first-seen order and compares case-sensitively; all_kwds keeps its
        ' duplicates so occur can count them.
        Dim list_keyword_distinct As List(Of String) = all_kwds.Distinct.ToList

        ' Reset before the run so the flag can be read afterwards; failures below or in the
        ' replace methods set it back to True.
        Erreur_GestionMotCles = False

        Try

            ' Cette partie permet de filtrer les keywords et de les envoyer dans une datagridview avec son nb d'occurences associées.
            Dim NewDT As New DataTable()
            NewDT.Columns.Add("keywords")
            NewDT.Columns.Add("occurences", GetType(System.Int32))
            For i = 0 To list_keyword_distinct.Count - 1
                ' Each distinct keyword is counted by a full scan of all_kwds through occur, e.g.
                ' {"a","b","a"} gives rows ("a",2) and ("b",1).
                NewDT.Rows.Add(list_keyword_distinct(i).ToString, occur(list_keyword_distinct(i).ToString, all_kwds))

            Next

            Dim list_mots_cles As New List(Of String)
            list_mots_cles.Clear()
            For i = 0 To NewDT.Rows.Count - 1
                ' The count is read back as text and converted; only keywords whose count equals
                ' occurence exactly are kept, e.g. occurence 1 selects keywords appearing once in
                ' all lists.
                If CDbl(NewDT.Rows(i).Item(1).ToString) = occurence Then list_mots_cles.Add(NewDT.Rows(i).Item(0).ToString)
            Next

            ProgressBar_keywords.Maximum = list_mots_cles.Count
            ProgressBar_keywords.Minimum = 0

            For Each item In list_mots_cles
                ProgressBar_keywords.Maximum = list_mots_cles.Count
                ' Items come from a distinct list, so IndexOf gives positions 1..Count; each call
                ' below resets Maximum and Value of the same progress bar for its own patient
                ' loop.
                ProgressBar_keywords.Value = list_mots_cles.IndexOf(item) + 1
                ClassVelriNix.log("Mot clé dont l'occurence est de " & occurence.ToString & " == > " & item.ToString)
                ' An empty replacement makes V3notes_replace drop the keyword instead of
                ' substituting it.
                V3Note_replaceInAllpatient(item.ToString, "")
            Next

        Catch ex As Exception
            ClassVelriNix.log("[ListOfKeyWord] Erreur lors de la constitution de la liste des mots clés à occurence de " & occurence.ToString & " Erreur :" & ex.Message)
            Erreur_GestionMotCles = True
        End Try

    End Sub

    Private Sub V3Note_replaceInAllpatient(ByVal expression As String, ByVal replace As String)
        ClassVelriNix.log("[REPLACE KEYWORD] Remplacer : " & expression & " par " & replace)
        Dim patientID As Integer
        ' Single quotes are doubled so the keyword can sit inside the SQL string literal.
        Dim txt As String = expression.Replace("'", "''")
        Try

            ' LIKE with surrounding % matches any substring, so patients whose list only holds a
            ' longer keyword containing the expression are also returned; their list is rewritten
            ' unchanged apart from trimming.
            Dim dts As DataSet = connex("select patientid from patientnew where v3_notes like '%" & txt & "%'")
            Dim nb_patient As Integer = dts.Tables(0).Rows.Count
            ' With no match a message box is shown and the method returns without touching
            ' Erreur_GestionMotCles.
            If nb_patient <= 0 Then
                MsgBox("Le mots clés " & expression & " n'existe pas dans la base.")
                ClassVelriNix.log("[REPLACE KEYWORD] Le mot clé n'existe, la fonctio SQL a renvoyé NULL")
                Display_Erreur_GestionMotCles = False

                Exit Sub
            End If
            ' Maximum is nb_patient - 1 so that Value t, running from 0 to nb_patient - 1, stays
            ' in range; with one patient both are 0.
            ProgressBar_keywords.Maximum = nb_patient - 1
            ProgressBar_keywords.Minimum = 0
            For t = 0 To nb_patient - 1

                ProgressBar_keywords.Value = t
                patientID = dts.Tables(0).Rows(t).Item(0)
                ' A failed patient is logged with its name and current notes, and the loop
                ' continues with the remaining patients.
                If Not V3notes_replace(expression, replace, patientID) Then
                    ClassVelriNix.log("[REPLACE KEYWORD] Une erreur est survenue pour le patientID" & patientID.ToString & " " & read("select nom+' '+prenom, V3_notes from patientnew where patientid=" & patientID.ToString))

                    Erreur_GestionMotCles = True
                End If

            Next
            ClassVelriNix.log("REPLACE KEYWORD] Fin de l'opération")

        Catch ex As Exception
            ClassVelriNix.log("[REPLACE KEYWORD] Erreur : " & ex.Message.ToString)
            Erreur_GestionMotCles = True
        End Try
    End Sub

    Private Function V3notes_replace(ByVal expression As String, ByVal replace As String, ByVal patientID As Integer)
        Dim list_kwds As New List(Of String)
        Try
            Dim mykwds As String = read("select V3_notes From patientnew where patientid=" & patientID)
            ' Tokens are trimmed before an exact, case-sensitive comparison; notes "a, b ,a" with
            ' expression "a" give {"b"} when replace is empty and {"c","b","c"} when replace is
            ' "c". Empty tokens from ",," are kept as empty strings.
            Dim mytab() As String = Split(mykwds, ",")
            list_kwds.Clear()
            For t = 0 To UBound(mytab)
                If mytab(t).Trim = expression Then
                    If replace <> "" Then
                        list_kwds.Add(replace.Trim)
                    End If
                Else
                    list_kwds.Add(mytab(t).Trim)
                End If
            Next

            ' The result is the success value of the write, or False if reading or splitting
            ' throws.
            Return UpdateV3Notes(list_kwds, patientID)
        Catch ex As Exception
            ClassVelriNix.log("[V3notes_replace] Oups... l'erreur suivant est survenue : " + ex.Message.ToString)
            Erreur_GestionMotCles = True
            Return False
        End Try
    End Function

    Private Function UpdateV3Notes(ByVal list_kwds As List(Of String), patientid As Integer) As Boolean
        Dim mykwds As String
        Try

            mykwds = ""
            If list_kwds.Count > 0 Then
                For Each item In list_kwds
                    mykwds += item.Trim & ","
                Next
                ' Items are joined with commas and the trailing comma removed, so {"b","c"}
                ' becomes "b,c"; an empty list writes an empty string.
                If mykwds.Substring(mykwds.Length - 1) = "," Then mykwds = mykwds.Substring(0, mykwds.Length - 1)
            Else
                mykwds = ""
            End If
            ClassVelriNix.log("[UPDATEV3NOTES] Nouvelle chaine de mots clés : " & mykwds)
            ' Escaping happens after logging, so the log shows the unescaped list.
            mykwds = mykwds.Replace("'", "''")
            Return connex_Action("update patientnew set V3_notes='" & mykwds & "' where patientid=" & patientid)

        Catch ex As Exception
            ClassVelriNix.log("[UPDATEV3NOTES] Erreur : " & ex.Message)
            Erreur_GestionMotCles = True
            Return False
        End Try
    End Function

    Private Function getAllKeyWords() As List(Of String)
        Dim list_keyword As New List(Of String)
        ' Every trimmed token of every non-empty V3_notes value is collected with duplicates,
        ' which both the counts and the distinct lists rely on.
        Dim dt As DataSet = connex("SELECT V3_notes from patientnew where V3_notes<>'' ")
        Dim myKwd As String

        For i = 0 To dt.Tables(0).Rows.Count - 1
            myKwd = dt.Tables(0).Rows(i).Item(0).ToString
            Dim mytab() As String = Split(myKwd, ",")
            For k = 0 To UBound(mytab)
                list_keyword.Add(mytab(k).Trim)
            Next
        Next
        Return list_keyword
    End Function


    ''' <summary>
    ''' Uses the same counting as Supprime_keywords but only displays it; the status bar adds the
    ''' patients having notes and the total patients.
    ''' </summary>
    Private Sub LoadKeyWordStat()

        Dim all_kwds As New List(Of String)
        all_kwds = getAllKeyWords()
        Dim list_keyword_distinct As List(Of String) = all_kwds.Distinct.ToList
        Dim NewDT As DataTable = New DataTable()

        NewDT.Columns.Add("keywords")
        NewDT.Columns.Add("occurences", GetType(System.Int32))
        For i = 0 To list_keyword_distinct.Count - 1
            NewDT.Rows.Add(list_keyword_distinct(i).ToString, occur(list_keyword_distinct(i).ToString, all_kwds))
        Next
        LoadDataGridView(NewDT)
        ToolStripStatusLabel_keywords.Text = "Mot clés : " & list_keyword_distinct.Count & " sur " & read("select count(*) from patientnew where v3_notes<>''") & " patients."
        ToolStripStatusLabel_keywords.Text += " Patients dans la base : " & read("select count(*) from patientNew")

    End Sub
#End Region

#Region "DataGridView"
    ''' <summary>
    ''' Counts exact matches after trimming each element; "a" in {"a"," a","b"} returns 2. Shared,
    ''' so it needs no form state.
    ''' </summary>
    Public Shared Function occur(ByVal myItem As String, ByVal tableau As List(Of String)) As Integer
        Dim k As Integer = 0
        For t = 0 To tableau.Count - 1
            If myItem = tableau.Item(t).ToString.Trim Then
                k += 1
            End If
        Next
        Return k
    End Function

    Private Sub LoadDataGridView(ByVal dtt As DataTable)
        With DataGridViewStat
            ' Detaching the data source before clearing lets AutoGenerateColumns rebuild columns
            ' from the new table.
            .DataSource = Nothing : .Rows.Clear() : .Columns.Clear()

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
            .AutoSize = True


            .DataSource = dtt
            .AutoResizeColumnHeadersHeight()
            ' Column 1 is the Int32 occurences column, so the sort is numeric with the most
            ' frequent keyword first.
            .Sort(.Columns(1), System.ComponentModel.ListSortDirection.Descending)
            .AutoResizeColumns()
        End With


    End Sub


#End Region

#Region "Preference"
    Private Sub Button_actualiseAutoCompleteKW_Click(sender As Object, e As EventArgs) Handles Button_actualiseAutoCompleteKW.Click
        ' Autocomplete data is only rebuilt on OK; the text boxes below get the custom source
        ' either way.
        If vbOK = MsgBox("Actualise la saisie automatique. Cette opération peut prendre quelques instants." & vbCrLf & "Souhaitez vous poursuivre ?", vbOKCancel, "Actualise la saisie prédictive") Then
            Cursor.Current = Cursors.WaitCursor
            AutoComplete.getAutoComplete()
        End If


        With Text_expression
            .AutoCompleteCustomSource = AutoComplete.SI_KeyWords
            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
        End With

        With Text_replace
            .AutoCompleteCustomSource = AutoComplete.SI_KeyWords
            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
        End With
        ' Restores the cursor, also when the user cancelled.
        Cursor.Current = Cursors.Default
    End Sub
#End Region

    Private Sub chk_dsm_CheckedChanged(sender As Object, e As EventArgs) Handles chk_dsm.CheckedChanged

    End Sub

    ''' <summary>
    ''' Each training button passes its own field to Formation_YouTube.
    ''' </summary>
    Private Sub BtnUT_documents_Click(sender As Object, e As EventArgs) Handles BtnUT_documents.Click
        Formation_YouTube(_Formation_Documents)
    End Sub

    Private Sub BtnUT_DSM5_Click(sender As Object, e As EventArgs) Handles BtnUT_DSM5.Click
        Formation_YouTube(_Formation_DSM)
    End Sub

    Private Sub BtnUT_echelle_Click(sender As Object, e As EventArgs) Handles BtnUT_echelle.Click
        Formation_YouTube(_Formation_questionnaire)
    End Sub
End Class
