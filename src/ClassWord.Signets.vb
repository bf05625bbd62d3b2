Partial Class ClassWord

    ''' <summary>
    ''' True if the document holds the bookmark; _MonRange then points at its range, where the
    ''' callers insert text, paste or add a table. Otherwise _MonRange is left as it was.
    ''' </summary>
    Public Function IsSignetExist(ByVal NomSignet As String) As Boolean
        _MesSignets = _MonDocument.Bookmarks
        If _MesSignets.Exists(NomSignet) Then
            _MonSignet = _MesSignets.Item(NomSignet)
            _MonRange = _MonSignet.Range
            Return True
        End If
        Return False
    End Function

End Class
