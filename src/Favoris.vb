''' <summary>
''' Keeps favourite patient IDs as one ";"-separated string in the "favoris" setting, read and
''' rewritten on every call without caching. Adding and removing edit that string. The menu builder
''' turns each ID into a "NOM Prenom,id" entry through whoisid, and DropDownItem reads the ID back
''' from the selected entry's text after the comma. The list is seeded with a leading "0": add
''' writes "0;" first and clear writes "0". A one-element list therefore counts as having no
''' favourites in contains and MakeDropDownItem. Errors become a message box plus False, or 0.
''' </summary>
Public Class Favoris

    Public Shared Function contains(id As Integer) As Boolean
        Try
            Dim list_favoris() As String = Split(settings.GetValue_settings("favoris"), ";")
            ' One element means only the seed "0", or an unset, empty setting, so no real
            ' favourite exists.
            If UBound(list_favoris) = 0 Then
                Return False
            End If

            Dim i As Integer
            For i = 0 To UBound(list_favoris)
                ' CDbl throws on an empty or non-numeric entry. The Catch then reports it and
                ' returns False.
                If CDbl(list_favoris(i)) = id Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Erreur_contains")
            Return False
        End Try
    End Function

    Public Shared Sub add(id As Integer)
        Try
            Dim list_favoris As String = settings.GetValue_settings("favoris")
            If list_favoris = "" Then
                ' The first favourite seeds the list, so adding 12 and then 7 gives "0;12" and
                ' then "0;12;7".
                list_favoris = "0;" & id
            Else
                list_favoris = list_favoris + ";" & id
            End If
            settings.SetValue_settings("favoris", list_favoris, "Liste des Favoris")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Erreur_add")
        End Try
    End Sub

    Public Shared Sub drop(id As Integer)
        Try
            Dim list_favoris = settings.GetValue_settings("favoris")

            ' Wrapping the list in ";" lets an ID match as a whole token at either end. Dropping
            ' 12 from "0;12;7" gives ";0;12;7;", then ";0;7;", and the next steps turn that into
            ' "0;7". Dropping 1 leaves 12 untouched.
            list_favoris = (";" & list_favoris & ";").Replace(";" & id.ToString() & ";", ";")
            list_favoris = list_favoris.Substring(1)
            list_favoris = list_favoris.Replace(";;", ";")
            If list_favoris.Substring(list_favoris.Length - 1, 1) = ";" Then
                list_favoris = list_favoris.Substring(0, list_favoris.Length - 1)
            End If

            settings.SetValue_settings("favoris", list_favoris, "Liste des Favoris")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Erreur_drop")
        End Try
    End Sub

    Public Shared Sub clear(form As ToolStripMenuItem)
        Try
            ' Writes "0", not "", so the list still splits into the single seed element that
            ' readers treat as empty.
            settings.SetValue_settings("favoris", "0", "Liste des Favoris")

            form.DropDownItems.Clear()
            form.Visible = False
        Catch ex As Exception
            form.Visible = True
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Erreur_clear")
        End Try
    End Sub

    Public Shared Function MakeDropDownItem(form As ToolStripMenuItem) As Boolean
        Try
            Dim list_favoris() As String = Split(settings.GetValue_settings("favoris"), ";")
            If UBound(list_favoris) = 0 Then
                ' clear also rewrites the setting, so an empty list is normalised to "0".
                Favoris.clear(form)
                form.Visible = False
                Return False
            End If
            form.DropDownItems.Clear()

            Dim i As Integer
            For i = 0 To UBound(list_favoris)
                ' whoisid takes an Integer, so each text entry is converted. The seed "0" normally
                ' finds no patient, and its entry becomes the "Supprimer toutes mes marques"
                ' label.
                form.DropDownItems.Add(Favoris.whoisid(list_favoris(i)))
            Next

            form.Visible = True
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Erreur_MakeDropDownItem")
            Favoris.clear(form)
            form.Visible = False
            Return False
        End Try
    End Function

    Public Shared Function datagridview(dgv As DataGridView) As Boolean
        Consultations.ProgressBarConsultation.Visible = True
        Consultations.ProgressBarConsultation.Minimum = 0
        ' The bar's maximum is the row count and it advances once per row, so it reaches Maximum
        ' exactly on the last row.
        Consultations.ProgressBarConsultation.Maximum = dgv.Rows.Count
        Consultations.ProgressBarConsultation.Value = 0

        Dim idpatient As Integer
        Dim j As Integer
        For j = 0 To dgv.Rows.Count - 1
            Consultations.ProgressBarConsultation.Value += 1
            ' Cell 0 must hold the patient ID. contains reads and splits the setting again for
            ' every row.
            idpatient = dgv.Rows(j).Cells(0).Value
            If Favoris.contains(idpatient) Then
                dgv.Rows(j).DefaultCellStyle.BackColor = Color.DarkOrange
            End If
        Next
        Consultations.ProgressBarConsultation.Value = 0
        Consultations.ProgressBarConsultation.Visible = False
    End Function

    Public Shared Function DropDownItem(form As ToolStripMenuItem) As Integer
        Dim selected = ""
        Try
            Dim i As Integer
            For i = 0 To form.DropDownItems.Count - 1
                ' If several items report Selected, the last one wins. With none, selected stays
                ' "".
                If form.DropDownItems(i).Selected Then
                    selected = form.DropDownItems(i).ToString()
                End If
            Next
            Dim tab_selected() As String = Split(selected, ",")
            ' For "NOM Prenom,12" this returns 12. Text without a comma, such as the remove-all
            ' label or "", has no index 1, so the Catch returns 0.
            Return tab_selected(1)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Shared Function whoisid(id As Integer) As String
        Dim SQL_for_info_Patient = "select PatientNew.Nom, PatientNew.Prenom FROM(PatientNew) WHERE PatientID=" + id.ToString()
        Try

            Dim info_patient = SQL.connex(SQL_for_info_Patient)

            Return info_patient.Tables(0).Rows(0)(0).ToString() + " " + info_patient.Tables(0).Rows(0)(1).ToString() + "," + id.ToString()
        Catch ex As Exception
            ' A missing patient makes Rows(0) throw, and this fixed label has no comma, so
            ' DropDownItem maps it to 0.
            Return "Supprimer toutes mes marques"
        End Try
    End Function

End Class
