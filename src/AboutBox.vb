''' <summary>
''' "A propos" window: program title, version and copyright from the assembly information.
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim titre As String = My.Application.Info.Title
        If titre = "" Then titre = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)

        Me.Text = langue.label(5) & " " & titre
        LblTitre.Text = titre
        LblVersion.Text = "Version " & My.Application.Info.Version.ToString
        LblCopyright.Text = My.Application.Info.Copyright
        LblDescription.Text = langue.label(10)
        OK_Button.Text = langue.label(23)
    End Sub

    ' Shown modeless from frmMain and modal from tit_editeur: the button closes it in both cases.
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub

End Class
