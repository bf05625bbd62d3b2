' Fills the splash labels from assembly information on load.
Partial Public NotInheritable Class SplashWait

    Private Sub SplashWait_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mettre manuellement à jour le texte dynamique de la boîte de dialogue
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' Without a title, the assembly name minus extension is shown.
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Version.Text serves as the pattern for major and minor numbers.
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

        Copyright.Text = My.Application.Info.Copyright

    End Sub

End Class
