''' <summary>
''' Fetches the online questionnaire results of a login into results.xml
''' (ClassVelriNix.MyDocumentFolderResultXML), which LoadDataSetXMLDataSample.Main reads next.
''' </summary>
Public Class GetXML

    Public Shared Sub Scores(ByVal idClient As String)
        ' The previous login's file is removed first, so a failed fetch cannot score it again.
        Try
            If System.IO.File.Exists(ClassVelriNix.MyDocumentFolderResultXML) Then
                System.IO.File.Delete(ClassVelriNix.MyDocumentFolderResultXML)
            End If

            Using client As New Net.WebClient
                client.Credentials = Net.CredentialCache.DefaultCredentials
                If My.Settings.noproxy Then client.Proxy = Nothing
                client.DownloadFile(ClassVelriNix.scoringURL & Uri.EscapeDataString(idClient & ""), ClassVelriNix.MyDocumentFolderResultXML)
            End Using
        Catch ex As Exception
            ClassVelriNix.log("Les résultats des questionnaires de <" & idClient & "> n'ont pas pu être téléchargés : " & ex.Message)
        End Try
    End Sub

End Class
