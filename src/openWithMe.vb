Imports Microsoft.Win32

Public Class office_

    ''' <summary>
    ''' Créer un objet word pour savoir s'il est présent dans le PC
    ''' Si présent : Word Installé vaut True
    ''' </summary>
    Public Shared Sub enable()
        Try

            ' Starting Word through COM is the detection itself. Any failure, including one from
            ' Quit, marks Word as not installed.
            Dim obj As New Microsoft.Office.Interop.Word.Application
            ' Closes the started instance without saving.
            obj.Quit(False)
            ClassVelriNix.isWordInstalled = True
            ClassVelriNix.log("la classe office_ a détecté une installation de Office Word.")

        Catch ex As Exception

            ClassVelriNix.isWordInstalled = False
            ClassVelriNix.log("la classe office_ n'a pas détecté d'installation valable pour MS Office Word.")

        End Try
    End Sub

End Class

Public Class openWithMe

    ''' <summary>
    ''' Sert à récupérer le nom du fichier sur lequel on clique (.vcb) sous forme de path complet
    ''' Si un fichier est inclus, retourne true, sinon false.
    ''' </summary>
    Public Shared Function GetArgument() As Boolean

        ' on récupere l'argument (le rep complet du fichier sur lequel on a cliqué (pour ouvrir VelriNix)
        Dim tab As String() = Environment.GetCommandLineArgs()

        Try

            ' A missing argument throws on tab(1) and returns False. The match is case-sensitive
            ' and can be anywhere in the path. The .vcb path is kept: opening decrypts it.
            If tab(1).Contains(".vcb") Then

                My.Settings.CheminAcces = tab(1)
                My.Settings.CheminAcces = enigma.Encoding(My.Settings.CheminAcces)
                My.Settings.Acces = ""
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Retourne le chemin du logiciel par défaut
    ''' </summary>
    Public Shared Function getApplicationForExtension(ext As String) As String

        Dim rk As RegistryKey = Registry.ClassesRoot
        Dim strResult As String
        Dim strData As String = ""

        If Not ext.StartsWith(".") Then ext = "." & ext
        ' The extension key's default value names the file type, and that type's
        ' Shell\Open\Command default holds the command line. The result is "" when the key is
        ' absent or the name is empty, and a key without a default value throws from ToString.
        rk = rk.OpenSubKey(ext)
        If Not rk Is Nothing Then
            ' Find the hidden file type group key
            strResult = rk.GetValue("").ToString()
            If strResult <> "" Then
                rk = Registry.ClassesRoot.OpenSubKey(strResult & "\Shell\Open\Command")
                ' Get its command-line key
                strData = rk.GetValue("").ToString()
                ' it's the Data string for the key
            End If
        End If
        Return strData

    End Function

    ''' <summary>
    ''' Créer le raccourci "Ouvrir avec VelriNix" sur les fichiers vcb et définit l'icône associée.
    ''' </summary>
    Public Shared Function CreateAssociatedVCB() As Boolean

        Try

            ' An existing .vcb key is never overwritten. In that case only the current command is
            ' logged and False is returned.
            If My.Computer.Registry.ClassesRoot.OpenSubKey(".vcb") Is Nothing Then

                My.Computer.Registry.ClassesRoot.CreateSubKey(".vcb").SetValue("", "vcb", RegistryValueKind.String)
                ' The clicked file is passed in quotes, so a path with spaces arrives whole as
                ' argument 1 for GetArgument.
                My.Computer.Registry.ClassesRoot.CreateSubKey("vcb\shell\open\command").SetValue("", Application.ExecutablePath + " " + Chr(34) + "%l" + Chr(34) + " ", RegistryValueKind.String)
                My.Computer.Registry.ClassesRoot.CreateSubKey("vcb\DefaultIcon").SetValue("", IO.Path.Combine(Application.StartupPath(), "clinic456.ico"), RegistryValueKind.String)

                Return True

            Else

                ClassVelriNix.log("[CreatAssociatedVCB] : " + getApplicationForExtension("vcb"))
                Return False

            End If

        Catch ex As Exception

            ' Writing under ClassesRoot fails without sufficient rights, and the failure is only
            ' logged.
            ClassVelriNix.log("[CreatAssociatedVCB] Erreur : " + ex.Message)

            Return False

        End Try

    End Function

End Class
