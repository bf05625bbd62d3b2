''' <summary>
''' Lets the user edit a list of autocomplete entries kept in the comment field of the setting named
''' by NameSetting. On load, that comment is split on ";" into the list box. Enter adds the typed
''' text, a click copies an entry back into the text box, and a double-click removes an entry.
''' Saving sorts the list and writes it back as "entry;" pieces. NameSetting and MaxLenght must be
''' set before the form loads.
''' </summary>
Public Class AutocompleteSource
    Public NameSetting As String
    Public MaxLenght As Integer
    ''' <summary>
    ''' Holds the raw split result from load; the list box, not this array, is what gets saved.
    ''' </summary>
    Dim Collection As String()
    Private Sub AutocompleteSource_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim actualCollection As String = settings.GetCommentaire_settings(NameSetting)
        Dim count As Integer = 0

        ' A setting with an empty comment is written with a fixed value and empty comment before
        ' reading, so the read below works on that stored comment.
        If actualCollection = "" Then
            settings.SetValue_settings(NameSetting, "saisie automatique pour absence", "")
        End If

        TextBoxSaisie.MaxLength = MaxLenght

        Collection = Split(settings.GetCommentaire_settings(NameSetting), ";")
        ' Entries load only when the split gives more than one piece, e.g. "a;b;" gives "a","b",""
        ' with UBound 2 and adds a and b, while "a" alone gives UBound 0 and adds nothing.
        If UBound(Collection) > 0 Then
            For count = 0 To UBound(Collection)
                If Collection(count) <> "" Then
                    ListBoxCollection.Items.Add(Collection(count))
                End If
            Next
        End If
    End Sub

    Private Sub ListBoxCollection_Click(sender As Object, e As EventArgs) Handles ListBoxCollection.Click
        ' With no selection SelectedIndex is -1 and the indexer throws; the empty Catch ignores
        ' that click.
        Try
            TextBoxSaisie.Text = ListBoxCollection.Items(ListBoxCollection.SelectedIndex)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBoxSaisie_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxSaisie.KeyDown
        If e.KeyValue = Keys.Enter Then
            If TextBoxSaisie.Text <> "" Then
                ' Duplicates are not checked, so the same text can be added twice.
                ListBoxCollection.Items.Add(TextBoxSaisie.Text)
            End If
            TextBoxSaisie.Text = ""
        End If
    End Sub

    Private Sub ListBoxCollection_DoubleClick(sender As Object, e As EventArgs) Handles ListBoxCollection.DoubleClick
        Try
            ListBoxCollection.Items.RemoveAt(ListBoxCollection.SelectedIndex)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnSaveExit_Click(sender As Object, e As EventArgs) Handles BtnSaveExit.Click
        Dim ToSave As String = ""
        ' Sorting before the loop makes the saved string alphabetical.
        ListBoxCollection.Sorted = True
        If ListBoxCollection.Items.Count > 0 Then
            Dim count As Integer

            For count = 0 To ListBoxCollection.Items.Count - 1
                If ListBoxCollection.Items(count).ToString <> "" Then
                    ToSave = ToSave & ListBoxCollection.Items(count).ToString & ";"
                End If
            Next
            ' Reached only if every item is empty; returns without closing so the user can keep
            ' editing.
            If ToSave = "" Then
                MsgBox("Rien a enregistrer !", MsgBoxStyle.Critical, "Liste vide")
                Exit Sub
            End If
            ' Keeps the setting's current value and replaces only its comment with the joined
            ' list.
            If settings.SetValue_settings(NameSetting, settings.GetValue_settings(NameSetting), ToSave) Then
                MsgBox("La liste de saisie automatique a été mise à jour", MsgBoxStyle.Information, "Mise à jour réussie")
            Else
                MsgBox("La liste de saisie automatique n'a pas pu être enregistrée", MsgBoxStyle.Critical, "Erreur lors de la mise à jour")
            End If
        End If


        ' An empty list skips saving entirely and just closes.
        Me.Close()
    End Sub
End Class
