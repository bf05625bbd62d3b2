''' <summary>
''' Fills shared suggestion lists from the patientnew table, so text boxes elsewhere can offer
''' names, postal codes, towns, patient summary lines and keywords from notes. Each routine reloads
''' its own collections from a single query through SQL.connex, so calling it again replaces the
''' earlier contents rather than adding to them. The keyword loader also drives the progress bar on
''' Consultations as it reads rows. Two of the loaders swallow every exception, which leaves their
''' collections holding only the entries added before the failure.
''' </summary>
Public Class AutoComplete

    ''' <summary>
    ''' Holds one "nom prenom né(e) le d/m/y" line per patient, filled by
    ''' Saisie_Intelligente_NewPatient.
    ''' </summary>
    Public Shared SI_ListPatient As New AutoCompleteStringCollection
    ''' <summary>
    ''' Holds the separate words taken from the V3_notes column, filled by getAutoComplete.
    ''' </summary>
    Public Shared SI_KeyWords As New AutoCompleteStringCollection

    Public Shared SI_nom As New AutoCompleteStringCollection
    Public Shared SI_prenom As New AutoCompleteStringCollection
    Public Shared SI_codepostal As New AutoCompleteStringCollection
    Public Shared SI_ville As New AutoCompleteStringCollection

    Public Shared Sub Saisie_Intelligente_search()
        Dim dataset As Data.DataSet, I As Integer, sNom As String, sPrenom As String, sCP As String, sVille As String
        ' The query runs before the Clear calls and there is no Try, so if it throws, the previous
        ' suggestions stay in place and the error reaches the caller.
        dataset = SQL.connex("select nom, prenom, CodePost, ville from patientnew") 'sql200306
        SI_codepostal.Clear()
        SI_nom.Clear()
        SI_prenom.Clear()
        SI_ville.Clear()
        For I = 0 To dataset.Tables(0).Rows.Count - 1
            With dataset.Tables(0).Rows(I)
                sNom = .Item(0).ToString
                sPrenom = .Item(1).ToString
                sCP = .Item(2).ToString
                sVille = .Item(3).ToString
            End With
            ' Values are added in row order with no check for duplicates.
            SI_codepostal.Add(sCP)
            SI_nom.Add(sNom)
            SI_prenom.Add(sPrenom)
            SI_ville.Add(sVille)

        Next I
    End Sub

    Public Shared Sub Saisie_Intelligente_NewPatient()
        Try
            ' Cleared first, so a failure partway through leaves a partial list.
            SI_ListPatient.Clear()
            Dim dataset As Data.DataSet
            Dim I As Integer, sDate As Date, ligne As String 'ligne du texte complet
            dataset = SQL.connex("select nom, prenom, dateNaiss from patientnew") 'sql200306
            For I = 0 To dataset.Tables(0).Rows.Count - 1
                With dataset.Tables(0).Rows(I)
                    ligne = .Item(0).ToString & " "
                    ligne = ligne & .Item(1).ToString & " né(e) le "
                    ' A missing or invalid birth date leaves the date part empty and the loop goes on.
                    If IsDate(.Item(2).ToString) Then
                        sDate = CDate(.Item(2).ToString)
                        ' Day and month are not zero-padded, so a birth date of 5 March 2001 gives
                        ' "5/3/2001".
                        ligne = ligne & sDate.Day & "/" & sDate.Month & "/" & sDate.Year
                    End If
                End With
                SI_ListPatient.Add(ligne)
            Next I
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub getAutoComplete()
        Dim s As String, dsTemp As New Data.DataSet
        Try
            SI_KeyWords.Clear()
            dsTemp = SQL.connex("select V3_notes From PatientNew WHERE V3_notes <> ''")
            Consultations.keyword_ProgressBar.Value = 0
            ' With no matching rows this is -1, which ProgressBar rejects, so the Catch leaves
            ' SI_KeyWords empty.
            Consultations.keyword_ProgressBar.Maximum = dsTemp.Tables(0).Rows.Count - 1
            Consultations.keyword_ProgressBar.Minimum = 0
            For i = 0 To dsTemp.Tables(0).Rows.Count - 1
                ' Value runs from 0 to Count-1, which matches the Maximum set above.
                Consultations.keyword_ProgressBar.Value = i
                s = dsTemp.Tables(0).Rows(i).Item("V3_notes").ToString
                ' Semicolons become commas so both act as separators, and periods are removed. For
                ' example, "fever; cough." becomes "fever, cough", which splits and trims into
                ' "fever" and "cough".
                s = Replace(s, ";", ",")
                s = Replace(s, ".", "")
                Dim arrTemp = Split(s, ",")
                For j = 0 To UBound(arrTemp)
                    ' SI_KeyWords is cleared before the loop; empty entries are skipped.
                    If arrTemp(j).Trim <> "" Then
                        SI_KeyWords.Add(arrTemp(j).Trim)
                    End If
                Next
            Next
        Catch ex As Exception

        End Try
    End Sub

End Class
