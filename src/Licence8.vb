''' <summary>
''' Licence window shown by frmMain when licenceStatus() is False and from Fichier > Enregistrer.
''' Online activation sends the key typed here; phone activation checks the code given for this
''' machine's id. Both checks are velrinix's own; this window only hands them the input.
''' </summary>
Public Class Licence8

    Private Sub Licence8_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = langue.label(270)
        LblInfo.Text = langue.label(250)
        LblCle.Text = langue.label(269)
        BtnActivation.Text = langue.label(271)
        LinkObtenirCle.Text = langue.label(267)
        LblEmail.Text = langue.label(393)
        BtnFermer.Text = langue.label(23)

        TxtCle.Text = My.Settings.Cle
        TxtEmail.Text = My.Settings.emailclient
        TxtUID.Text = velrinix.SystemSerialNumber()
    End Sub

    ' Activation en ligne : la clé est envoyée au serveur de licence
    Private Sub BtnActivation_Click(sender As Object, e As EventArgs) Handles BtnActivation.Click
        If Trim(TxtCle.Text) = "" Then
            langue.message(63, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        My.Settings.Cle = Trim(TxtCle.Text)
        Dim ok As Boolean = velrinix.licenceActivatingOnline()
        Cursor = Cursors.Default

        If ok Then
            Activee()
        ElseIf ClassVelriNix.ServeurOnLine Then
            MsgBox(langue.label(253), MsgBoxStyle.Exclamation, langue.label(264))
        Else
            MsgBox(langue.label(252), MsgBoxStyle.Exclamation, langue.label(263))
        End If
    End Sub

    ' Activation par téléphone : le code est calculé pour l'identifiant de cette machine
    Private Sub BtnTelephone_Click(sender As Object, e As EventArgs) Handles BtnTelephone.Click
        Dim ancienEmail As String = My.Settings.emailclient
        My.Settings.emailclient = Trim(TxtEmail.Text)

        If velrinix.ActivationTelephone(TxtUID.Text, UCase(Trim(TxtCode.Text))) Then
            Activee()
        Else
            My.Settings.emailclient = ancienEmail
            MsgBox(langue.label(253), MsgBoxStyle.Exclamation, langue.label(264))
        End If
    End Sub

    Private Sub Activee()
        My.Settings.Save()
        MsgBox(langue.label(257) & velrinix.getDayRemain() & langue.label(258), MsgBoxStyle.Information, langue.label(259))
        Close()
    End Sub

    Private Sub LinkObtenirCle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkObtenirCle.LinkClicked
        Try
            Process.Start(ClassVelriNix.inscriptionURL)
        Catch ex As Exception
            ClassVelriNix.log("Impossible d'ouvrir le navigateur : " & ex.Message)
        End Try
    End Sub

    Private Sub BtnFermer_Click(sender As Object, e As EventArgs) Handles BtnFermer.Click
        Close()
    End Sub

End Class
