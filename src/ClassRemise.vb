Imports Microsoft.Office.Interop

Public Class ClassRemise

    Public Shared Function editeRemise(ByVal dts_cheques As DataSet, ByVal _periode As String) As Boolean

        Dim clw As New ClassWord

        Dim modele As String = settings.GetDocumentFileNameModel("remise")

        Try

            ' The row count becomes text for the bookmark.
            Dim nbcheque As String = dts_cheques.Tables(0).Rows.Count
            clw.OuvrirFichier(modele)
            clw.AtteindreSignet("nombre_cheque", nbcheque)
            clw.AtteindreSignet("periode", _periode)
            clw.AtteindreSignet("reference", ClassVelriNix.GetReference)
            ' The date in the culture's short form, without the time.
            clw.AtteindreSignet("date", "Générée le " + Now.ToShortDateString)
            ' A table left half filled is not saved: the export reports the failure.
            If Not clw.CreerTableauRemise("brouillard", dts_cheques) Then Return False


            ' The reference becomes the file name, and the folder is opened after saving.
            clw.Sauver(ClassVelriNix.GetPathRemise() + ClassVelriNix.GetReference)
            Try : Process.Start(ClassVelriNix.GetPathRemise()) : Catch : End Try

            Return True
        Catch ex As Exception
            ' Any failure while building the document shows the full exception and returns False.
            langue.message(ex.ToString, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

 
End Class
