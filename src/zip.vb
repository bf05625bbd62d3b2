' Manages zip archives for a patient database. It moves each patient's attachment folder into
' inactifs.zip and can restore it from there. It also builds password-protected backups of the
' database file plus its attachment folder, and restores those backups. Paths come from the
' encoded CheminAcces setting: Initialize (or Backup) fills the shared _LocalPath and _zipfile
' fields, and the per-patient methods read them, which is why those methods call Initialize first.
' CleanDossierPatient deletes empty patient folders and sends the folders of inactive patients
' through AddDocumentPatientToZip. Before a whole-archive extraction, VerifierEntrees uses
' EntreeDansDossier to reject entries that would land outside the target folder.
Imports Ionic.Zip

Public Class zip

    ''' <summary>
    ''' Attachment root folder, always ending in a directory separator so folder and file names can
    ''' be appended directly; set by Initialize and Backup.
    ''' </summary>
    Public Shared _LocalPath As String = ""
    ''' <summary>
    ''' Extract_AutomaticBackup also overwrites this with the file it extracts, so code that needs
    ''' inactifs.zip must run Initialize again, as the per-patient methods do.
    ''' </summary>
    Public Shared _zipfile As String = ""
    Private bddfilename As String
    ''' <summary>
    ''' Shared password applied to every Backup archive and required by isValide and unzip; an
    ''' archive made with any other password fails isValide.
    ''' </summary>
    Public Shared _zipMotdepasse As String = "&é'(-è_çà)=%^$*.;"

    ''' <summary>
    ''' Constructeur class ZIP
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' Holds the decoded database path, but the shared methods recompute it themselves from the
        ' setting.
        bddfilename = enigma.Decoding(My.Settings.CheminAcces)

    End Sub

    ''' <summary>
    ''' Ajoute le dossier pj d'un patien à l'achive de sauvegarde puis le supprime
    ''' </summary>
    ''' <param name="Name">Nom du dossier pj du patient</param>
    ''' <returns>True si ok, False si échec</returns>
    ''' <remarks></remarks>
    Public Shared Function AddDocumentPatientToZip(ByVal Name As String) As Boolean
        ' Refreshes _LocalPath and _zipfile from the current settings, so the folder path built
        ' next matches the database in use.
        Initialize()
        Dim folder As String = _LocalPath & Name
        Try
            If My.Computer.FileSystem.FileExists(_zipfile) = False Then 'si le fichier d'archive n'existe pas, le créer
                Using zip As ZipFile = New ZipFile
                    zip.AddDirectory(folder, Name) 'ajoute le dossier patient dans la racine de l'archive
                    zip.Save(_zipfile)
                End Using
            Else
                Using zip As ZipFile = New ZipFile(_zipfile)
                    'la methode UpdateDirectory() ajoute le dossier à sauvegarder ET met à jour le dossier s'il existe deja
                    zip.UpdateDirectory(folder, Name) 'ajoute un dossier dans l'archive : chemin_du_dossier_a_ajouter, nom_dossier_dans_l'achive
                    ' The archive comment is only rewritten when an existing archive is updated,
                    ' not when it is first created.
                    zip.Comment = "Cette archive contient les pieces jointes des patients qui ne sont plus en file active." & vbCrLf & "Cette archive a ete mise a jour le " & DateTime.Now.ToString()
                    zip.Save(_zipfile)
                End Using
            End If

            ' The folder is deleted only after Save has returned; any exception before this point
            ' leaves the folder on disk and makes the method return False.
            My.Computer.FileSystem.DeleteDirectory(folder, FileIO.DeleteDirectoryOption.DeleteAllContents)
            Return True
        Catch ex As Exception
            ClassVelriNix.log("[log AdddocumentPatientToZip] " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Restores one patient's folder from inactifs.zip into _LocalPath, overwriting files already
    ''' there. Returns True only if at least one entry was extracted; an unknown name, a missing or
    ''' invalid archive, or an exception all give False.
    ''' </summary>
    Public Shared Function ExtractDocumentPatientFromZip(ByVal Name As String) As Boolean
        Initialize()
        Dim NotDone As Boolean = False


        If ZipFile.IsZipFile(_zipfile) = False Then
            ClassVelriNix.log("[ExtractDocumentsPatientFromZip] Le fichier " & _zipfile & " d'archivage n'est pas valide ou n'existe pas.")
            Return False
        End If
        Try

            Using zip As ZipFile = ZipFile.Read(_zipfile)
                Dim _entriesfilename As New List(Of ZipEntry)
                For Each sr As String In zip.EntryFileNames
                    ' The trailing slash limits the match to that exact folder: with Name "X_Y",
                    ' the entry "x_y/a.pdf" matches (case is ignored) but "X_YZ/a.pdf" does not.
                    If sr.StartsWith(Name & "/", StringComparison.OrdinalIgnoreCase) Then
                        ' Each entry is checked on its own, and one that would leave _LocalPath is
                        ' skipped rather than aborting the whole restore.
                        If Not EntreeDansDossier(_LocalPath, sr) Then
                            ClassVelriNix.log("[ExtractDocumentsPatientFromZip] L'entrée " & sr & " sort du dossier " & _LocalPath & " et n'est pas extraite.")
                            Continue For
                        End If
                        zip(sr).Extract(_LocalPath, ExtractExistingFileAction.OverwriteSilently) ' OverwriteSilently)-> remplace les fichiers qui existent déjà
                        NotDone = True
                    End If
                Next
            End Using
            Return NotDone


        Catch ex As Exception
            ClassVelriNix.log("[ExtractDocumntPatientFromZip] " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Forward slashes become backslashes and leading ones are dropped, so Combine treats the entry
    ''' as relative; GetFullPath then collapses "..". Example: folder C:\d with entry
    ''' "p/../../e.txt" resolves to C:\e.txt, which does not start with "C:\d\", so the result is
    ''' False. Appending the separator to root keeps a sibling such as C:\dx from passing the prefix
    ''' test.
    ''' </summary>
    Private Shared Function EntreeDansDossier(ByVal folder As String, ByVal entryName As String) As Boolean
        Dim root As String = IO.Path.GetFullPath(folder)
        If Not root.EndsWith(IO.Path.DirectorySeparatorChar.ToString()) Then root &= IO.Path.DirectorySeparatorChar
        Dim relative As String = entryName.Replace("/"c, "\"c).TrimStart("\"c)
        Dim dest As String = IO.Path.GetFullPath(IO.Path.Combine(root, relative))
        Return dest.StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Checks every entry before anything is written and throws on the first one that escapes
    ''' folder, so the caller's catch returns False with nothing extracted.
    ''' </summary>
    Private Shared Sub VerifierEntrees(ByVal zip As ZipFile, ByVal folder As String)
        For Each entry As ZipEntry In zip
            If Not EntreeDansDossier(folder, entry.FileName) Then
                Throw New IO.InvalidDataException("L'entrée " & entry.FileName & " sort du dossier " & folder)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Example: a decoded path of C:\data\base.vcb gives _LocalPath C:\data\base_dossiers\ and
    ''' _zipfile C:\data\base_dossiers\inactifs.zip, because the last four characters are dropped as
    ''' the extension.
    ''' </summary>
    Public Shared Sub Initialize()
        Dim localpath As String = enigma.Decoding(My.Settings.CheminAcces)
        Dim Bddfilename As String = localpath.Substring(InStrRev(localpath, "\"), localpath.Length - InStrRev(localpath, "\"))
        _LocalPath = localpath.Substring(0, localpath.Length - 4) & "_dossiers" & IO.Path.DirectorySeparatorChar 'enleve le .vcb , met _dossiers\
        _zipfile = _LocalPath & "inactifs.zip"

    End Sub
    ''' <summary>
    ''' Permet de faire une sauvegarde de la base de donnees compressée avec les dossiers PJ
    ''' </summary>
    ''' <param name="target">chemin complet du fichier de sauvegarde (incluant le nom complet)</param>
    ''' <returns></returns>
    ''' <remarks>Permet aussi de faire une sauvegarde automatique de la BDD sans les PJ et BDD (smallbackup)</remarks>
    Public Shared Function Backup(ByVal target As String) As Boolean
        ' Builds an encrypted zip with the database file at the archive root and, when it exists,
        ' the attachment folder under "<name>_dossiers\". Returns False if the database file is
        ' missing or anything throws; the wait cursor is reset on both exits.
        Dim localpath As String = enigma.Decoding(My.Settings.CheminAcces)
        Dim bddFilenameOnly As String
        Dim DirZipFileName As String


        Cursor.Current = Cursors.WaitCursor

        Try

            'Test au préalable si la dest existe -> supprime si existe (pas fait par zip.ex)
            If My.Computer.FileSystem.FileExists(target) = True Then IO.File.Delete(target)

            'Separe le filename_only de localpath
            bddFilenameOnly = IO.Path.GetFileName(localpath)
            'Based on bddfilename_ONly
            DirZipFileName = bddFilenameOnly.Substring(0, bddFilenameOnly.Length - 4) & "_dossiers\"

            ' Sets the same shared fields that Initialize sets, so the per-patient methods see
            ' consistent paths after a backup.
            _LocalPath = localpath.Substring(0, localpath.Length - 4) & "_dossiers" & IO.Path.DirectorySeparatorChar
            _zipfile = _LocalPath & "inactifs.zip"
            ' Replaces the last three characters with "vcb", so C:\data\base.xyz becomes
            ' C:\data\base.vcb.
            localpath = localpath.Substring(0, localpath.Length - 3) & "vcb"
            If My.Computer.FileSystem.FileExists(localpath) = False Then
                ClassVelriNix.log("Le fichier " & localpath & " n'existe pas ou n'est plus disponible. La sauvegarde a échoué. Echec de la sauvegarde")
                Return False
            End If

            Using zip As ZipFile = New ZipFile
                ' The password is set before any entry is added, so each entry added below is
                ' encrypted with it.
                zip.Password = _zipMotdepasse
                If My.Computer.FileSystem.DirectoryExists(_LocalPath) Then
                    zip.AddDirectory(_LocalPath, DirZipFileName)
                Else
                    ' A missing attachment folder is only logged, and the backup goes on with the
                    ' database file alone.
                    ClassVelriNix.log("Le dossier " & _LocalPath & " n'existe pas et ne fait pas partie de l'archive " & target)
                End If
                zip.AddFile(localpath, "\")
                zip.Comment = "Sauvegarde de la base client " & My.Settings.emailclient & vbCrLf & "Creee le " & System.DateTime.Now.ToString

                zip.Save(target)
            End Using


            Cursor.Current = Cursors.Default
            Return True
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ClassVelriNix.log("Erreur lors de la sauvegarde : " & ex.Message)
            ClassVelriNix.log("[Log] : _dossiers > " & _LocalPath & " BddFileName > " & localpath & " Sauvegarde : " & target)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Accepts a file only if it is a zip archive and _zipMotdepasse opens it; any exception also
    ''' counts as not valid.
    ''' </summary>
    Public Shared Function isValide(ByVal filename As String) As String

        Try
            If ZipFile.IsZipFile(filename) = False Then
                ClassVelriNix.log(filename & " n'est pas une achive zip valide")
                Return False
            End If

            If ZipFile.CheckZipPassword(filename, _zipMotdepasse) = False Then
                ClassVelriNix.log(filename & " n'est pas une archive VelriNix (le mot de passe est invalide)")
                Return False
            End If

            Return True
        Catch ex As Exception
            ClassVelriNix.log("L'erreur " & ex.Message & " s'est produite en cherchant à restaurer le fichier : " & filename & _
                               ". Ce fichier n'est probablement pas une archive VelriNix ou le mot de passe est invalide ou le fichier est corrompu.")
            Return False
        End Try


    End Function
    Public Shared Function unzip(ByVal targetfolder As String, ByVal backupfilename As String) As Boolean
        Dim fileNames As String()
        Dim filename As String
        Dim x As String = ""
        Dim NewBddEntryName As String = ""

        ' Restores a backup in two phases. The first finds the database entry name and asks for
        ' confirmation when a file of that name already exists in targetfolder; Cancel returns
        ' False. The second verifies and then extracts every entry, overwriting existing files.
        Cursor.Current = Cursors.WaitCursor
        Try
            'nom de la bdd contenue dans la sauvegarde
            NewBddEntryName = getBddinZipfile(backupfilename)


            ' s'assurer que la bdd dans targetfolder a le meme non que la sauvegarde
            fileNames = System.IO.Directory.GetFiles(targetfolder)
            filename = ""
            For Each x In fileNames
                filename = IO.Path.GetFileName(x)
                ' Plain string equality, so the match with the entry name is case-sensitive.
                If NewBddEntryName = filename Then
                    If MsgBox("ATTENTION : Vous êtes sur le point de remplacer votre base de données " & filename & " par votre sauvegarde. Souhaitez vous continuer ?",
                              MsgBoxStyle.OkCancel, "Installation de votre sauvegarde") <> MsgBoxResult.Ok Then Return False
                End If
            Next


        Catch ex As Exception
            ClassVelriNix.log("[unzip error In getBddinZipfile] : " & ex.Message)
            Return False
        End Try

        Try
            Using zip As ZipFile = ZipFile.Read(backupfilename)
                zip.Password = _zipMotdepasse
                zip.StatusMessageTextWriter = Console.Out
                ' Runs before ExtractAll, so one bad entry cancels the whole restore.
                VerifierEntrees(zip, targetfolder)
                zip.ExtractAll(targetfolder, ExtractExistingFileAction.OverwriteSilently)

            End Using
            Cursor.Current = Cursors.Default

            'Modifie l'enregistrement du nouveau chemin de la bdd
            My.Settings.CheminAcces = enigma.Encoding(targetfolder & IO.Path.DirectorySeparatorChar & NewBddEntryName.Substring(0, NewBddEntryName.Length - 3) & "vcb")
            frmMain.Message456.Text = enigma.Decoding(My.Settings.CheminAcces)
            My.Settings.Acces = ""

            frmMain.Maj_Affichage_MenuOuvrirClean(False)
            Return True
        Catch ex As Exception
            ClassVelriNix.log("[unzip ERROR] : " & ex.Message)
            Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns the first entry, in archive order, whose name contains "vcb" (case-sensitive) and
    ''' not "_sauvegarde", or "" when none does. Read throws on a file that is not a zip, and
    ''' unzip's first catch turns that into False.
    ''' </summary>
    Public Shared Function getBddinZipfile(ByVal backupfilename As String) As String

        Using zip As ZipFile = ZipFile.Read(backupfilename)
            Dim e As ZipEntry
            For Each e In zip 'foreach entry dans zip - dossier + 

                If e.FileName.Contains("vcb") And Not e.FileName.Contains("_sauvegarde") Then
                    Return (e.FileName)
                Else
                    Console.WriteLine("Nom fichier dans l'archive : " & e.FileName)
                End If
            Next
        End Using

        Return ""
    End Function
    ''' <summary>
    ''' Fait le menage dans le dossier _dossier et supprime les dossiers des patients qui ne sont pas en file active
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' Supprime les dossiers vides
    ''' Ajoute les dossiers non vides à l'archive inactifs.zip
    ''' </remarks>
    Public Shared Function CleanDossierPatient() As Boolean
        Dim _list As New ArrayList
        Dim ds As DataSet
        Dim i, count As Integer
        Dim currdir As String
        ' Sets _LocalPath, the folder whose direct subfolders are scanned below.
        Initialize()
        Try
            Cursor.Current = Cursors.WaitCursor
            _list.Clear()
            For Each currdir In IO.Directory.GetDirectories(_LocalPath)

                ' Files in subfolders are counted too. A folder with no file at any depth is
                ' deleted with its empty subfolders.
                If System.IO.Directory.GetFiles(currdir, "*", IO.SearchOption.AllDirectories).Length = 0 Then
                    IO.Directory.Delete(currdir, True)
                    Console.WriteLine("Supprime le Dossier : " & currdir)
                Else
                    ' Non-empty folders are kept as full paths, which is the form the
                    ' inactive-patient lookup below compares against.
                    _list.Add(currdir)

                End If
            Next

            ' Inactive patients' folders are expected to be named nom_prenom. Contains uses exact,
            ' case-sensitive string comparison with the collected paths, so a folder differing
            ' only in case is not archived.
            ds = SQL.connex("select nom, prenom from patientnew where actif = false")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                currdir = ds.Tables(0).Rows(i).Item(0).ToString & "_" & ds.Tables(0).Rows(i).Item(1).ToString
                If _list.Contains(_LocalPath & currdir) Then
                    Console.WriteLine("le patient " & currdir & " n'est plus en file active mais possède un dossier PJ non archivé !")
                    ' Adds the folder to inactifs.zip and then deletes it from disk.
                    AddDocumentPatientToZip(currdir)
                End If
            Next

            Cursor.Current = Cursors.Default
            Return True
        Catch ex As Exception
            ClassVelriNix.log("[CleanDossierPatient] Erreur : " & ex.Message)
            Cursor.Current = Cursors.Default
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Extracts an automatic backup into the folder that holds the archive, with a password made of
    ''' a fixed prefix followed by clearpassword. The full path of the first entry is stored in
    ''' ClassVelriNix.filename_autoZip. Also overwrites the shared _zipfile.
    ''' </summary>
    Public Shared Function Extract_AutomaticBackup(ByVal filename As String, ByVal clearpassword As String) As Boolean
        Dim _file As New IO.FileInfo(filename)
        _zipfile = filename
        ' The trailing backslash lets firstentry be appended directly to build the extracted
        ' file's path.
        Dim _localpath As String = _file.DirectoryName & "\"
        ' The password for this archive is kept local to this call.
        Dim motdepasse As String = "ph6SWa3erut8Unep7dustexub|" & clearpassword
        ClassVelriNix.log("[ZIP Ectract] Le fichier <" & filename & "> va être extrait dans le répertoire : " & _localpath)
        If ZipFile.IsZipFile(filename) = False Then
            ClassVelriNix.log(filename & " n'est pas une achive zip valide")

            Return False
        End If

        ' The password is checked before the archive is opened, so a wrong password returns False
        ' without going through the catch.
        If ZipFile.CheckZipPassword(filename, motdepasse) = False Then
            ClassVelriNix.log("Le mot de passe est incorrect")
            Return False
        End If

        Try
            Dim firstentry As String
            Using zip As ZipFile = ZipFile.Read(filename)
                zip.Password = motdepasse

                ' First throws on an archive with no entries, and the catch turns that into False.
                firstentry = zip.EntryFileNames.First

                zip.StatusMessageTextWriter = Console.Out
                VerifierEntrees(zip, _localpath)
                zip.ExtractAll(_localpath, ExtractExistingFileAction.OverwriteSilently)

            End Using
            ClassVelriNix.log("Nom du fichier extrait : " & _localpath & firstentry)
            ClassVelriNix.filename_autoZip = _localpath & firstentry
            Return True

        Catch ex As Exception
            ClassVelriNix.log("[unzip ERROR] : " & ex.Message)
            Return False
        End Try

    End Function

End Class
