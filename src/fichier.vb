Imports Ionic.Zip

''' <summary>
''' Every member is Shared, so callers use the class without an instance. Paths are all derived from
''' the decoded CheminAcces setting by swapping or trimming its extension, which means that setting
''' must end in a three-letter extension (four characters with the dot).
''' </summary>
Public Class fichier

    ''' <summary>
    ''' When strPath is missing, its last three characters are replaced with "vcb" and that file is
    ''' tested instead. For example, "base.mdb" becomes "base.vcb". A path shorter than three
    ''' characters makes Substring throw, which lands in the Catch.
    ''' </summary>
    Public Shared Function ExistFile(ByVal strPath As String) As Boolean

        Try
            If My.Computer.FileSystem.FileExists(strPath) = False Then
                strPath = strPath.Substring(0, strPath.Length - 3) & "vcb"
                Return My.Computer.FileSystem.FileExists(strPath)
            End If

            Return True
        Catch ex As Exception

            MsgBox("Je ne trouve pas votre base de données. consultez l'onglet Ma base de données de Fichier>Options", vbCritical, "Fichier non trouvé")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds a password-protected AES-256 zip holding the single source file and saves it at
    ''' target. Errors are logged and then rethrown, so the caller decides what happens next.
    ''' </summary>
    Shared Sub zipmyfile(ByVal source As String, ByVal target As String)

        Try

            Using zip As Ionic.Zip.ZipFile = New ZipFile()

                zip.Comment = "backup of source file : " & source & " datetime : " & DateTime.Now.ToString()

                zip.Password = "ZIP_PASSWORD_PREFIX|" & enigma.Decoding(My.Settings.Acces)
                zip.Encryption = EncryptionAlgorithm.WinZipAes256
                ' The "\" directory path places the file at the archive root rather than under its
                ' original folder tree.
                zip.AddFile(source, "\")
                ' Creating the target folder first lets Save succeed when the "_dossiers" folder
                ' does not exist yet.
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(target))
                zip.Save(target)

            End Using

        Catch ex As Exception
            ClassVelriNix.log("Erreur lors de la création de la sauvegarde automatique. erreur " & ex.Message)
            Throw


        End Try

    End Sub

 
    ''' <summary>
    ''' Turns the working .mdb into the encrypted .vcb, makes a daily zip backup of the .mdb, then
    ''' deletes the .mdb. It returns False only when encryption fails. In that case the .mdb is left
    ''' in place and no backup is made.
    ''' </summary>
    Public Shared Function CryptFile() As Boolean

        Dim strsrc As String, strDest As String, strBack As String
        Dim RC4 As New RC4


        'Supprimer le fichier de sauvegarde automatique
        strsrc = enigma.Decoding(My.Settings.CheminAcces)
        ' For a setting of "base.mdb", strDest is "base.vcb" and strBack is
        ' "base_dossiers\_sauvegarde.vcb". Length - 4 strips the dot as well as the extension.
        strDest = strsrc.Substring(0, strsrc.Length - 3) & "vcb"
        
        strBack = strsrc.Substring(0, strsrc.Length - 4) + "_dossiers" & IO.Path.DirectorySeparatorChar & "_sauvegarde.vcb"
        If My.Computer.FileSystem.FileExists(strBack) Then
            My.Computer.FileSystem.DeleteFile(strBack)
        End If

        Try
            RC4.Key = enigma.Decoding(My.Settings.Acces)
            ' The same key and call are used by DecryptFile with the two paths swapped.
            RC4.CryptFile(strsrc, strDest)


        Catch ex As Exception

            Dim msg As String

            msg = "Une erreur interne 0000xEF est survenue. Contactez le support technique." & vbCrLf & ex.Message
            MsgBox(msg, vbCritical, "Support technique")

            Return False

        End Try

        'Une sauvegarde automatique est effectuée si la dernière date d'écriture date d'au moins 1 jour

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            'fichier système pour naviguer dans le module de navigation
            strBack = strsrc.Substring(0, strsrc.Length - 4) + "_dossiers" & IO.Path.DirectorySeparatorChar & "_sytem.vc0"

            If My.Computer.FileSystem.FileExists(strBack) Then


                Dim fi As New System.IO.FileInfo(strBack)

                ClassVelriNix.log("Le fichier de sauvegarde a été créé le " & fi.CreationTime.ToString)
                ClassVelriNix.log("La dernière sauvegarde a été effectuée le " & fi.LastWriteTime.ToString & " il y a " & DateDiff(DateInterval.Day, fi.LastWriteTime, Date.Now))


                ' DateDiff with DateInterval.Day counts calendar-day boundaries crossed, not full
                ' 24-hour periods. A last write at 23:50 yesterday therefore already gives 1 and
                ' triggers a new backup.
                If DateDiff(DateInterval.Day, fi.LastWriteTime, Date.Now) >= 1 Then
                    ' A failure here is rethrown by zipmyfile and only logged by the Catch below,
                    ' so encryption is still reported as successful.
                    zipmyfile(strsrc, strBack)
                    ClassVelriNix.log("VelriNix a effectué une sauvegarde automatique de la base de données client.")

                Else
                    'pas de sauvegarde 
                    ClassVelriNix.log("VelriNix n'a pas effectué de sauvegarde. Le délai entre 2 sauvegardes est fixé à 1 jour.")

                End If
            Else
                'créer le backup
                zipmyfile(strsrc, strBack)
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            ClassVelriNix.log("[CryptFile] : " & ex.Message)


        End Try

        Try
            ' Runs whether or not the backup succeeded. A failed delete only shows a message and
            ' still returns True.
            My.Computer.FileSystem.DeleteFile(strsrc)
        Catch ex As Exception
            langue.message("Impossible d'effacer le fichier temporaire", vbCritical)
            'si erreur pas de raison pour stopper le programme
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Rebuilds the .mdb from the .vcb next to it. Any error, including a missing .vcb, returns
    ''' False without showing a message.
    ''' </summary>
    Public Shared Function DecryptFile() As Boolean

        Try
            Dim strsrc As String, strDest As String

            Dim RC4 As New RC4
            strDest = enigma.Decoding(My.Settings.CheminAcces)

            strDest = strDest.Substring(0, strDest.Length - 3) & "mdb"
            ' strDest already ends in "mdb" here, so this swaps it back. For example, "base.mdb"
            ' gives "base.vcb".
            strsrc = strDest.Substring(0, strDest.Length - 3) & "vcb"

            RC4.Key = enigma.Decoding(My.Settings.Acces)
            RC4.CryptFile(strsrc, strDest)

        Catch ex As Exception
            Return False
        End Try

      

        Return True

    End Function

    ''' <summary>
    ''' Returns False without any check when MakeManualBackup is off, because the function then
    ''' reaches its end with the Boolean default.
    ''' </summary>
    Public Shared Function ShouldIMadeABackup() As Boolean

        'Return option Make Manual Backup every x days.

        If My.Settings.MakeManualBackup Then

            Try

                ' The comparison is strict. With an interval of 7, a backup 7 days old gives False
                ' and one 8 days old gives True.
                If DateDiff(DateInterval.Day, My.Settings.LastDateBackup, Date.Now) > My.Settings.DaysInterBackup Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                ' Reached when the settings cannot be compared. It stores 7 as the interval and
                ' asks for a backup so the user is prompted at least once.
                If My.Settings.DaysInterBackup = "" Then My.Settings.DaysInterBackup = 7
                Return True
            End Try

        End If


    End Function

    ''' <summary>
    ''' Copies the "_dossiers" folder that sits beside the current database to the matching
    ''' "_dossiers" name beside folder. For example, "new.mdb" maps to "new_dossiers". A cancel in
    ''' the copy dialog throws and is returned as False.
    ''' </summary>
    Private Shared Function CopyFolders(ByVal folder As String) As Boolean

        Try

            Dim oldfolder As String = enigma.Decoding(My.Settings.CheminAcces)
            oldfolder = oldfolder.Substring(0, oldfolder.Length - 4)

            oldfolder = oldfolder & "_dossiers"
            folder = folder.Substring(0, folder.Length - 4) & "_dossiers"

            If My.Computer.FileSystem.DirectoryExists(oldfolder) Then

                ' AllDialogs shows the system progress and overwrite prompts. ThrowException turns
                ' a user cancel into an exception.
                My.Computer.FileSystem.CopyDirectory(oldfolder, folder, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.ThrowException)

                If My.Computer.FileSystem.DirectoryExists(folder) Then
                    langue.message(515, vbInformation)
                    Return True
                Else
                    langue.message(100, vbCritical)
                    Return False
                End If
            Else
                'folder does not exist in an older file - don't care
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try


    End Function


    ''' <summary>
    ''' Runs only when the encrypted .vcb exists, then asks for options, then for a .zip
    ''' destination. The settings are updated only after zip.Backup reports success.
    ''' </summary>
    Public Shared Function DoManualBackup() As Boolean
        Dim allFiles As String, SourceFolder As String = ""
        Dim strsrc As String
        Dim resDiag As DialogResult

        strsrc = enigma.Decoding(My.Settings.CheminAcces)
        allFiles = strsrc.Substring(0, strsrc.Length - 3) & "vcb"

        Try

            If My.Computer.FileSystem.FileExists(allFiles) Then

                resDiag = ManualBackup.ShowDialog

                If resDiag = Windows.Forms.DialogResult.OK Then
                    Dim DirectorySource As String

                    ' LastFolderBackup holds the full file name of the previous backup, so only
                    ' the folder part is kept below.
                    DirectorySource = My.Settings.LastFolderBackup

                    Dim lastslash As Integer
                    lastslash = DirectorySource.LastIndexOf("\")

                    ' Keeps everything up to and including the last backslash, so
                    ' "D:\Saves\base-sauvegarde.zip" gives "D:\Saves\". With no backslash,
                    ' lastslash is -1 and the result is empty, which fails DirectoryExists and
                    ' falls back to the Desktop.
                    DirectorySource = DirectorySource.Substring(0, lastslash + 1)

                    If My.Computer.FileSystem.DirectoryExists(DirectorySource) Then
                        SourceFolder = DirectorySource
                    Else
                        SourceFolder = My.Computer.FileSystem.SpecialDirectories.Desktop
                    End If

                    With frmMain.SaveFileDialog1
                        .Filter = "Fichier de Sauvegarde (*.zip)|*.zip"
                        .FileName = ClassVelriNix.ExtractBasename_from_CheminAccess() & "-sauvegarde"
                        .DefaultExt = "zip"
                        .Title = "Création d'une sauvegarde"
                        .InitialDirectory = SourceFolder

                        If .ShowDialog = Windows.Forms.DialogResult.OK Then

                            If zip.Backup(.FileName) Then

                                MsgBox("La sauvegarde a été correctement effectuée.", vbInformation, "Sauvegarde effectuée")
                                ' This stores the full chosen file name, not just the folder,
                                ' which is why it is trimmed again on the next run.
                                My.Settings.LastFolderBackup = frmMain.SaveFileDialog1.FileName
                                My.Settings.LastDateBackup = DateTime.Now
                                My.Settings.Save()
                                Return True
                            Else
                                MsgBox("Une erreur est survenue pendant la sauvegarde. Consultez le log ou réessayez plus tard.", vbCritical, "ECHEC de la sauvegarde")
                                Return False
                            End If
                        Else
                            MsgBox("Vous n'avez pas sélectionné de destination. La sauvegarde n'a pas été créée.", vbExclamation, "ECHEC de la sauvegarde")
                            Return False
                        End If
                    End With
                Else
                    Return False
                End If
            Else
                'on teste si on a pas encore de base de données cryptée par exemple
                langue.message(105, vbCritical)
                Return False
            End If

        Catch ex As Exception
            langue.message(103, vbCritical)
            ' ex.ToString is logged, rather than only the message, so the stack trace is kept.
            ClassVelriNix.log("[DoManualBackup] La sauvegarde manuelle n'a pas été effectuée à cause de l'erreur suivante : " & ex.ToString)
            Return False
        End Try

    End Function

End Class
