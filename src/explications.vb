''' <summary>
''' Shows a French explanation about managing the active patient list, choosing one of three
''' rich-text messages by a key and keeping a matching training-video link for the YouTube button.
''' The shared sujet works on the default form instance: it sets the button's visibility from
''' ClassVelriNix.AccessYoutube, then calls one private loader, which fills RT_explication and
''' urlYouTube together. The button handler later reads that link. The OK button closes the form.
''' </summary>
Public Class explications
    ''' <summary>
    ''' Written only by the loaders and read by the YouTube button. It stays Nothing until a loader
    ''' has run.
    ''' </summary>
    Private urlYouTube As String
    ''' <summary>
    ''' Being Shared, this goes through My.Forms.explications, the default instance, rather than Me.
    ''' For example, "FA_agenda" loads the agenda text and returns True.
    ''' </summary>
    Public Shared Function sujet(ByVal name As String) As Boolean

        ' Runs before the key is checked, so an unknown key still updates the button's visibility.
        My.Forms.explications.Btn_youtube.Visible = ClassVelriNix.AccessYoutube

        Select Case name
            Case "FA_manuel"
                My.Forms.explications._manuel()
                Return True
            Case "FA_30jours"
                My.Forms.explications._30jours()
                Return True
            Case "FA_agenda"
                My.Forms.explications._agenda()
                Return True
        End Select

        ' Reached for any other key. No text or link is loaded, and False tells the caller nothing
        ' matched.
        Return False
    End Function

    Private Sub _agenda()

        ' The colour table defines index 1 (blue) and index 2 (green), which \cf1 and \cf2 refer
        ' to. The \'xx escapes are code page 1252 characters.
        RT_explication.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1036{\fonttbl{\f0\fnil\fcharset0 Calibri;}}" & vbCrLf &
            "{\colortbl ;\red0\green77\blue187;\red0\green176\blue80;}" & vbCrLf &
            "{\*\generator Riched20 10.0.14393}\viewkind4\uc1 " & vbCrLf &
            "\pard\sa200\sl276\slmult1\ul\b\f0\fs22\lang12 Apprenez \'e0 g\'e9rer votre file active\ulnone\b0\par" & vbCrLf &
            "Votre file active compte beaucoup de patients. Vous ne devez conserver dans votre liste que les patients en cours de consultation. Le fait de \cf1\ul\b sortir un patient de la file active ne le supprime pas de votre base\cf0\ulnone\b0  (vous pouvez le retrouver avec l'outil de Recherche dans le ruban).\par" & vbCrLf &
            "Dans ce cas, utilisez le \cf2\b Menu > Gestionnaire de File Active\cf0\b0  et exploitez la connexion entre votre agenda en ligne et VelriNix pour g\'e9rer vos patients en cours de suivi. \par" & vbCrLf &
            "Pour plus d'information consultez le fichier d'aide associ\'e9 ou le didacticiel vid\'e9o.\par" & vbCrLf &
            "}"
        ' Keeps the video link paired with the text just loaded.
        urlYouTube = ClassVelriNix._Formation_agenda_en_ligne

    End Sub

    Private Sub _30jours()

        ' Same as the agenda text except for the menu sentence and the closing pointer to the
        ' video.
        RT_explication.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1036{\fonttbl{\f0\fnil\fcharset0 Calibri;}}" & vbCrLf &
            "{\colortbl ;\red0\green77\blue187;\red0\green176\blue80;}" & vbCrLf &
            "{\*\generator Riched20 10.0.14393}\viewkind4\uc1 " & vbCrLf &
            "\pard\sa200\sl276\slmult1\ul\b\f0\fs22\lang12 Apprenez \'e0 g\'e9rer votre file active\ulnone\b0\par" & vbCrLf &
            "Votre file active compte beaucoup de patients. Vous ne devez conserver dans votre liste que les patients en cours de consultation. Le fait de \cf1\ul\b sortir un patient de la file active ne le supprime pas de votre base\cf0\ulnone\b0  (vous pouvez le retrouver avec l'outil de Recherche dans le ruban).\par" & vbCrLf &
            "Dans votre cas, utilisez le \cf2\b Menu > \ul Gestionnaire de File Active\cf0\ulnone\b0 .\par" & vbCrLf &
            "Pour plus d'information visionnez la vid\'e9o de formation (\i gestionnaire de file active int\'e9gr\'e9\i0 ).\par" & vbCrLf &
            "}"
        urlYouTube = ClassVelriNix._Formation_30jours_gestionnaireFA

    End Sub
    Private Sub _manuel()

        ' The colour table has only entry 1, so a \cf2 added here would also need a second colour.
        RT_explication.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1036{\fonttbl{\f0\fnil\fcharset0 Calibri;}}" & vbCrLf &
            "{\colortbl ;\red0\green77\blue187;}" & vbCrLf &
            "{\*\generator Riched20 10.0.14393}\viewkind4\uc1 " & vbCrLf &
            "\pard\sa200\sl276\slmult1\ul\b\f0\fs22\lang12 Apprenez \'e0 g\'e9rer votre file active\ulnone\b0\par" & vbCrLf &
            "Votre file active compte plusieurs centaines de patients ! Vous ne devez conserver dans votre liste de patient \b uniquement les patients en cours de consultation\b0 . Le fait de \cf1\ul\b sortir un patient de la file active ne le supprime pas de votre base\cf0\ulnone\b0  (vous pouvez le retrouver avec l'outil de Recherche dans le ruban).\par" & vbCrLf &
            "Pour plus d'information consultez le fichier d'aide associ\'e9 ou le didacticiel vid\'e9o.\par" & vbCrLf &
            "}"
        urlYouTube = ClassVelriNix._Formation_gesionmanuelFA
    End Sub

    Private Sub Btn_youtube_Click(sender As Object, e As EventArgs) Handles Btn_youtube.Click
        ' Passes whatever link the last loader set.
        ClassVelriNix.Formation_YouTube(urlYouTube)
    End Sub

    Private Sub Btn_OK_Click(sender As Object, e As EventArgs) Handles Btn_OK.Click
        Me.Close()
    End Sub
End Class
