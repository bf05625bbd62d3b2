' Manages the per-user document templates and the key/value settings kept in a database table
' named settings, whose rows hold a name, a value and a comment. Reads go through SQL.connex and
' writes through SQL.connex_Action, and every literal has its single quotes doubled before it goes
' into the query text. Template files ship next to the executable. CopyExistingModels or
' SetDocumentModel copies one into a documents folder built from the decoded CheminAcces setting,
' then stores only its bare file name under a filename* setting. GetDocumentFileNameModel later
' turns that name back into a full path through completePathName, so CheminAcces must be set
' before any of these path methods is used.
Imports System.IO

Public Class settings

    ''' <summary>
    ''' Relative folder appended by completePathName and SetDocumentModel. It ends with the platform
    ''' separator, so a file name can be concatenated directly after it.
    ''' </summary>
    Public Shared namePath As String = IO.Path.Combine("_dossiers", "_documents") & IO.Path.DirectorySeparatorChar
    ''' <summary>
    ''' Built with literal backslashes, unlike namePath, which is built with Path.Combine.
    ''' </summary>
    Public Shared pathDocPatient As String = "_dossiers\_documents pour les patients\"

    ''' <summary>
    ''' Six template file names. They are looked up beside the executable, and the same names are
    ''' used once the templates are copied into the user's documents folder.
    ''' </summary>
    Public Shared namefileDossier As String = "dossier.doc"
    Public Shared namefileFacture As String = "facture.doc"
    Public Shared namefileAttestation As String = "attestation.doc"
    Public Shared namefileRelance As String = "relance.doc"
    Public Shared namefileConsentement As String = "consentement.doc"
    Public Shared namefileRemise As String = "remise.doc"


    Public Shared filePatients As String() = {"agenda du sommeil.pdf", "agenda toc.docx", "les regimes.doc", "motivation au changement.docx"}
    ''' <summary>
    ''' Fonction qui détermine les modèles par défaut de VelriNix et
    ''' copie le fichier modèle contenu dans le répertoire d'installation
    ''' de VelriNix vers le répertoire et les paramètres de l'utilisateur 
    ''' (via CHemin d'Acces et NamePath et NameFile)
    ''' </summary>
    ''' <param name="type"></param>
    ''' <remarks></remarks>
    Public Shared Sub CopyExistingModels(ByVal type As String)

        Dim settingVariable As String = ""

        Try

            ' Element 0 of the command-line arguments is the path of the running program, so
            ' pathFolder is the install folder where the shipped templates sit.
            Dim urlModele As String = Environment.GetCommandLineArgs()(0)

            Dim pathFolder As String = IO.Path.GetDirectoryName(urlModele)

            'Fichiers Modeles

            Dim namefileFactureModele As String = IO.Path.Combine(pathFolder, namefileFacture)
            Dim namefileDossierModele As String = IO.Path.Combine(pathFolder, namefileDossier)
            Dim namefileAttestationModele As String = IO.Path.Combine(pathFolder, namefileAttestation)
            Dim namefileRelanceModele As String = IO.Path.Combine(pathFolder, namefileRelance)
            Dim namefileConsentementModele As String = IO.Path.Combine(pathFolder, namefileConsentement)
            Dim namefileReMiseModele As String = IO.Path.Combine(pathFolder, namefileRemise)

            ' si un des fichiers modeles n'existe pas, on arrete tout.
            If My.Computer.FileSystem.FileExists(namefileDossierModele) = False Then
                ' All six templates must exist even when only one type is requested. The first
                ' missing one, checked in this order, shows a message and stops the whole
                ' installation.
                MsgBox("Le modèle " + namefileDossier + " n'est pas installé. " + vbCrLf + "Veuillez réinstaller l'application.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Modèle absent")
                Return
            ElseIf My.Computer.FileSystem.FileExists(namefileFactureModele) = False Then
                MsgBox("Le modèle " + namefileFacture + " n'est pas installé. " + vbCrLf + "Veuillez réinstaller l'application.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Modèle absent")
                Return
            ElseIf My.Computer.FileSystem.FileExists(namefileAttestationModele) = False Then
                MsgBox("Le modèle " + namefileAttestation + " n'est pas installé. " + vbCrLf + "Veuillez réinstaller l'application.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Modèle absent")
                Return
            ElseIf My.Computer.FileSystem.FileExists(namefileRelanceModele) = False Then
                MsgBox("Le modèle " + namefileRelance + " n'est pas installé. " + vbCrLf + "Veuillez réinstaller l'application.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Modèle absent")
                Return
            ElseIf My.Computer.FileSystem.FileExists(namefileConsentementModele) = False Then
                MsgBox("Le modèle " + namefileConsentement + " n'est pas installé. " + vbCrLf + "Veuillez réinstaller l'application.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Modèle absent")
                Return
            ElseIf My.Computer.FileSystem.FileExists(namefileReMiseModele) = False Then
                MsgBox("Le modèle " + namefileRemise + " n'est pas installé. " + vbCrLf + "Veuillez réinstaller l'application.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Modèle absent")
                Return
            End If

            Dim answer As MsgBoxResult

            ' on rajoute les infos de Path dans les paramètres des modeles.

            Select Case type
                ' Maps the short type key to its template file name and its settings key. The type
                ' parameter is reused from here on to hold the file name, for example "facture"
                ' becomes "facture.doc" with the key "filenameFacture".
                Case "facture"
                    type = namefileFacture
                    settingVariable = "filenameFacture"

                Case "dossier"
                    type = namefileDossier
                    settingVariable = "filenameDossier"

                Case "attestation"
                    type = namefileAttestation
                    settingVariable = "filenameAttestation"

                Case "relance"
                    type = namefileRelance
                    settingVariable = "filenameRelance"

                Case "consentement"
                    type = namefileConsentement
                    settingVariable = "filenameConsentement"

                Case "remise"
                    type = namefileRemise
                    settingVariable = "filenameRemise"

                Case Else
                    MsgBox("Vous devez indiquer le type de document modèle !", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Erreur Développement")
                    Return

            End Select

            ' Branches on whether the template is already in the user's folder. Both branches end
            ' with the same copy, check and setting update; this one first asks before
            ' overwriting.
            If My.Computer.FileSystem.FileExists(completePathName(type)) Then


                ' si le modèle existe, on propose à L'utilisateur de le remplacer

                answer = MsgBox("Le modèle " + type + " est déjà installé, voulez vous le remplacer ?", MsgBoxStyle.YesNo, "Installation du modèle par défaut")

                ' Answering No leaves both the file and the stored setting unchanged.
                If answer = MsgBoxResult.Yes Then

                    ' si on veut le remplacer : on copy le fichier

                    My.Computer.FileSystem.CopyFile(IO.Path.Combine(pathFolder, type), completePathName(type), True)

                    ' The copy is confirmed by checking the target file again before the setting
                    ' is written. The setting stores only the file name, with the comment
                    ' "Chemin"; completePathName rebuilds the full path on later reads.
                    If (My.Computer.FileSystem.FileExists(completePathName(type))) Then

                        ' on update SVP avec son lien dans le répertoire windows

                        SetValue_settings(settingVariable, type, "Chemin")
                        MsgBox("Le modèle " + type + " a été installé dans votre dossier.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Installation du modèle réussie")
                    Else
                        MsgBox("Le modèle n'a pas pu être copié.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Dossier en lecture seule")
                    End If

                Else
                    Return

                End If

                ' si le modèle n'existe pas, on copy le fichier dans le répertoire défini par le path du VelriNix

            Else
                ' No copy exists yet, so the template is copied without asking. Overwrite is still
                ' passed as True.
                My.Computer.FileSystem.CopyFile(IO.Path.Combine(pathFolder, type), completePathName(type), True)

                If (My.Computer.FileSystem.FileExists(completePathName(type))) Then
                    ' on update avec son lien dans le répertoire windows

                    SetValue_settings(settingVariable, type, "Chemin")
                    MsgBox("Le modèle " + type + " a été installé dans votre dossier.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Installation du modèle réussie")
                Else
                    MsgBox("Le modèle n'a pas pu être copié.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Dossier en lecture seule")
                End If
            End If

        Catch ex As Exception
            ' Any exception, for example from CopyFile on a read-only folder, is only logged and
            ' the user sees no message.
            ClassVelriNix.log("[CopyExistingModels] Erreur : " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fonction qui retourne le Path complet du modèle de document
    ''' </summary>
    ''' <param name="Type"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDocumentFileNameModel(ByVal Type As String) As String

        Dim filename As String

        ' Unknown keys show a developer message and return "". Known keys read the stored file
        ' name and pass it through completePathName.
        Select Case Type
            Case "facture"
                filename = completePathName(GetValue_settings("filenameFacture"))

            Case "dossier"
                filename = completePathName(GetValue_settings("filenameDossier"))

            Case "attestation"
                filename = completePathName(GetValue_settings("filenameAttestation"))

            Case "relance"
                filename = completePathName(GetValue_settings("filenameRelance"))

            Case "consentement"
                filename = completePathName(GetValue_settings("filenameConsentement"))

            Case "remise"
                filename = completePathName(GetValue_settings("filenameRemise"))

            Case Else
                MsgBox("Vous devez indiquer le type de document modèle !", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Erreur Développement")
                Return ""

        End Select

        ' Returns "" when the resolved file is absent. That also covers a missing setting, because
        ' an empty name resolves to the folder path itself, which FileExists reports as False.
        If My.Computer.FileSystem.FileExists(filename) Then Return filename Else Return ""


    End Function

    ''' <summary>
    ''' Fonction qui établi un type de document modèle pour VelriNix
    ''' </summary>
    ''' <param name="filename"></param>
    ''' <param name="type"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function SetDocumentModel(ByVal filename As String, ByVal type As String) As Boolean

        Try

            ' InStrRev gives the 1-based position of the last backslash, which is also the 0-based
            ' index just after it. For "C:\m\f.doc" (length 10) it gives 5, so Substring(5, 5)
            ' yields "f.doc". With no backslash it gives 0, and the whole string is kept.
            Dim namefile As String = filename.Substring(InStrRev(filename, "\"), filename.Length - InStrRev(filename, "\"))

            Dim path As String = enigma.Decoding(My.Settings.CheminAcces)

            ' Same folder derivation as completePathName, repeated here so the copy target and the
            ' later lookups agree.
            path = path.Substring(0, path.Length - 4) + namePath

            If Not (Directory.Exists(path)) Then
                Directory.CreateDirectory(path)
            End If

            ' on a la filename.
            ' on récupere le nom du type de doc
            ' on récupere le chemin d'acces

            My.Computer.FileSystem.CopyFile(filename, path + namefile, True)

            ' The file has already been copied at this point, so an unknown type key still leaves
            ' the copy in the folder while returning False. Settings written here get an empty
            ' comment.
            Select Case type
                Case "facture"
                    SetValue_settings("filenameFacture", namefile, "")
                    Return True

                Case "dossier"
                    SetValue_settings("filenameDossier", namefile, "")
                    Return True

                Case "attestation"
                    SetValue_settings("filenameAttestation", namefile, "")
                    Return True

                Case "relance"
                    SetValue_settings("filenameRelance", namefile, "")
                    Return True

                Case "consentement"
                    SetValue_settings("filenameConsentement", namefile, "")
                    Return True

                Case "remise"
                    SetValue_settings("filenameRemise", namefile, "")
                    Return True

                Case Else
                    MsgBox("Vous devez indiquer le type de document modèle !", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Erreur Développement")
                    Return False

            End Select

        Catch ex As Exception

            MsgBox("L'erreur " + ex.Message + " est survenue. Contactez l'assistance technique", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Assistance Technique")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Builds the full path of a file in the user's documents folder from the decoded CheminAcces
    ''' setting. It returns "" if decoding or the trimming below throws.
    ''' </summary>
    Public Shared Function completePathName(ByVal namefile As String) As String

        Try

            Dim path As String = enigma.Decoding(My.Settings.CheminAcces)

            ' Drops the last four characters, which are the ".vcb" extension when CheminAcces
            ' holds a .vcb path, and appends namePath without adding a separator. For
            ' "C:\x\cab.vcb" and "facture.doc" this gives
            ' "C:\x\cab_dossiers\_documents\facture.doc".
            path = path.Substring(0, path.Length - 4) + namePath

            Return path + namefile

        Catch ex As Exception

            ' A decoded value shorter than four characters makes Substring throw, and that case
            ' ends here.
            Return ""

        End Try

    End Function

    Public Shared Function isTrue(ByVal variable As String) As Boolean

        ' The comparison ignores case, so "True" and "TRUE" also count. A missing setting reads as
        ' "" and gives False.
        If LCase(GetValue_settings(variable)) = "true" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the value column of the first matching row.
    ''' </summary>
    Public Shared Function GetValue_settings(ByVal var As String) As String

        Dim requete As String = "SELECT valeur from settings where nom_variable='" + Replace(var, "'", "''") + "'"
        Dim ds As DataSet = SQL.connex(requete)

        Try
            ' When no row matches, Rows(0) throws and the method returns "". The same happens if
            ' the table is missing; only this lookup sits inside the Try.
            Return ds.Tables(0).Rows(0)(0).ToString()
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Same lookup as GetValue_settings, but it reads the comment column instead.
    ''' </summary>
    Public Shared Function GetCommentaire_settings(ByVal var As String) As String

        Dim requete As String = "SELECT commentaire from settings where nom_variable='" + Replace(var, "'", "''") + "'"
        Dim ds As DataSet = SQL.connex(requete)

        Try
            Return ds.Tables(0).Rows(0)(0).ToString()
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Inserts the setting or updates it in place. It returns False without touching the database
    ''' when a limit is broken: the value must be 1 to 200 characters and the name 1 to 30
    ''' characters.
    ''' </summary>
    Public Shared Function SetValue_settings(ByVal variable As String, ByVal valeur As String, Optional ByVal commentaire As String = "") As Boolean

        If valeur Is Nothing Then
            Return False
        ElseIf valeur.Length > 200 Or valeur = "" Then
            Return False
        ElseIf commentaire.Length > 536870910 Then
            Return False
        ElseIf variable.Length > 30 Or variable = "" Then
            Return False
        Else
            ' Quotes are doubled only after the length checks, so a 200-character value containing
            ' apostrophes becomes longer in the query text.
            valeur = valeur.Replace("'", "''")
            commentaire = commentaire.Replace("'", "''")

            Dim requete As String
            ' Uses a separate existence query and then either INSERT or UPDATE. The INSERT lists
            ' no columns, so it depends on the table order being name, value, comment.
            If Not VariableExiste(variable) Then
                requete = "INSERT INTO settings VALUES ('" + variable.Replace("'", "''") + "','" + valeur + "','" + commentaire + "')"
            Else
                requete = "UPDATE settings set valeur='" + valeur + "', commentaire='" + commentaire + "' where nom_variable='" + variable.Replace("'", "''") + "'"
            End If

            If SQL.connex_Action(requete) Then
                Return True
            Else
                Return False
            End If
        End If

    End Function

    ''' <summary>The practice identity that invoices print: Options' Cabinet tab and the wizard's billing step.</summary>
    Public Shared Sub SetCabinet(nom As String, titre As String, adresse As String, tel As String, email As String, adeli As String, siren As String, site As String)
        ' Each field is saved independently and the results are ignored. An empty field is refused
        ' by SetValue_settings, so clearing a field leaves its previous value stored.
        SetValue_settings("nom_cabinet", nom, "Nom du cabinet")
        SetValue_settings("titre_cabinet", titre, "Titre")
        SetValue_settings("adresse_cabinet", adresse, "Adresse cabinet")
        SetValue_settings("tel_cabinet", tel, "Téléphone")
        SetValue_settings("email_cabinet", email, "Email")
        SetValue_settings("adeli", adeli, "Numéro ADELI")
        SetValue_settings("siren", siren, "SIREN")
        SetValue_settings("site_cabinet", site, "Site Internet")
    End Sub

    ''' <summary>
    ''' Returns whatever SQL.connex_Action reports for the delete.
    ''' </summary>
    Public Shared Function DelValue(ByVal var As String) As Boolean

        Dim requete As String = "DELETE FROM settings WHERE nom_variable='" + Replace(var, "'", "''") + "'"
        Return SQL.connex_Action(requete)

    End Function

    Private Shared Function VariableExiste(ByVal var As String) As Boolean

        Dim requete As String = "select valeur from settings where nom_variable='" + Replace(var, "'", "''") + "'"
        Dim ds As DataSet = SQL.connex(requete)

        Try
            ' Any matching row counts as existing. An exception while reading the result gives
            ' False, which sends SetValue_settings down the INSERT path.
            If ds.Tables(0).Rows.Count > 0 Then
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try

        Return False

    End Function

End Class
