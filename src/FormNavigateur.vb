''' <summary>
''' Form holding a WebBrowser control and menu actions that share a patient's online questionnaire
''' link. Callers must set the Shared fields before using the menus, because every form instance
''' reads the same values. id_patient is appended as the u_id query parameter to the base links in
''' ClassVelriNix. The mail action builds a French message containing a desktop link and a
''' smartphone link. It sends the message through Outlook when ContactOutlook.GetVersion() is true,
''' and otherwise through a mailto URL.
''' </summary>
Public Class FormNavigateur
    Public Shared patient As String
    Public Shared mail_patient As String
    Public Shared tel_patient As String
    Public Shared id_patient As String

    Private Sub FormNavigateur_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FormNavigateur_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The title comes from langue.label(503). The browser is refreshed here and again from the
        ' menu handler below.
        Me.Text = langue.label(503)
        WebBrowser1.Refresh()
    End Sub

    Private Sub EnvoyerLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnvoyerLToolStripMenuItem.Click
        WebBrowser1.Refresh()
    End Sub

    Private Function makeURL() As String
        ' With id_patient "42", the result is link_passation followed by "?connect=menu&u_id=42".
        ' The id is appended as is.
        Return ClassVelriNix.link_passation & "?connect=menu&u_id=" & id_patient
    End Function

    Private Sub EnvoyerLURLParMailPourPasserLeQuestionnaireSurInternetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnvoyerLURLParMailPourPasserLeQuestionnaireSurInternetToolStripMenuItem.Click

        Dim url As String = ClassVelriNix.link_passation & "?connect=menu&u_id=" & id_patient
        ' Uses the same query string on the smartphone base link, so both links name the same
        ' patient.
        Dim url_iphone As String = ClassVelriNix.link_passation_iphone & "?connect=menu&u_id=" & id_patient
        Dim mail_txt As String

        mail_txt = "Bonjour, " & vbNewLine
        mail_txt = mail_txt & vbNewLine & "Comme convenu, je vous propose de passer les tests dont nous avons discuté directement en ligne."
        mail_txt = mail_txt & vbNewLine & "Nous discuterons de vos résultats lors de notre prochaine séance."
        mail_txt = mail_txt & vbNewLine
        mail_txt = mail_txt & vbNewLine & "Pour passer le questionnaire, " & url
        mail_txt = mail_txt & vbNewLine & "Pour passer le questionnaire, sur votre smartphone suivez le lien ci-dessous : " & url_iphone
        mail_txt = mail_txt & vbNewLine & "Très cordialement"
        Try
            ' In VB, a Nothing string compares equal to "", so an unset address also ends at the
            ' warning box.
            If mail_patient <> "" Then
                If ContactOutlook.GetVersion() Then
                    ContactOutlook.senMailviaOutlook(mail_patient, "[PSY] : Vos tests psychologiques en ligne.", mail_txt)
                Else
                    ' The mailto fallback carries the subject and the body with both links.
                    System.Diagnostics.Process.Start("mailto:" & mail_patient & "?subject=" & Uri.EscapeDataString("[PSY] : Vos tests psychologiques en ligne.") & "&body=" & Uri.EscapeDataString(mail_txt))
                End If
            Else
                MsgBox("Aucune adresse e-mail n'existe pour ce patient." & vbNewLine & "Le mail ne peut être envoyé", MsgBoxStyle.Exclamation, "Envoie de notification impossible")
            End If

        Catch ex As Exception
            ' Catches exceptions from either send path and shows only a generic message.
            MsgBox("Une erreur lors de l'envoie de mail s'est produite." & vbNewLine & "Le mail de notification n'a pas pu être envoyé.", vbCritical, "Envoie de notification impossible")
        End Try
    End Sub

    Private Sub EnvoyerParSMSPourPasserLeQuestionnaireSurSmartphoneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnvoyerParSMSPourPasserLeQuestionnaireSurSmartphoneToolStripMenuItem.Click
        ' Passes the URL from makeURL to the shell, which opens it with the default handler.
        System.Diagnostics.Process.Start(makeURL())
    End Sub

    Private Sub AideSurLesQuestionnaiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AideSurLesQuestionnaiToolStripMenuItem.Click
        ' Opens the help file path stored in settings at the "Questionnaire" keyword.
        System.Windows.Forms.Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "Questionnaire")
    End Sub

End Class
