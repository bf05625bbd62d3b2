' Runs the main MDI window: it starts each session (log header, Word check, licence check, update
' check, opening a file passed on the command line) and keeps the status strip and File menu in
' step with the database currently loaded. The current database path and its password are held in
' My.Settings.CheminAcces and My.Settings.Acces, written through enigma.Encoding and read back
' through Decoding, and most methods here read or clear that pair. Opening runs OpenVelriNixFile
' (pick a .vcb, store its path), then OpenFile (ask the password, decrypt, switch the path to
' .mdb, check the structure), then Init (show the Consultations child). The open, close and
' new-file handlers end by calling Maj_Affichage_MenuOuvrirClean so menu captions and enabled
' states follow the settings.
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data
Imports Google.Apis.Services
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports VelriNix.Licence8
Imports System.IO

Public Class frmMain
    Public MdiActivation As Licence8
    Public fPreference As frmPreference
    Dim cle As String = ClassVelriNix.CleCryptage
    Public Conn As Boolean
    Public DemandeActivationOK As Boolean = False
    ''' <summary>
    ''' MaProvider and MaChaine are the two halves of a Jet OLEDB connection string: a database path
    ''' goes between them and the password goes after MaChaine.
    ''' </summary>
    Public MaProvider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    Public MaChaine As String = ";Persist Security Info=True;Jet OLEDB:Database Password="
    Private Sub EnregistrementToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EnregistrementToolStripMenuItem.Click
        ' The wait cursor covers the time the licence form takes to load, and Normal restores it
        ' if it was left minimized.
        Cursor = Cursors.WaitCursor
        Licence8.WindowState = FormWindowState.Normal
        Licence8.Show()
        Cursor = Cursors.Default
    End Sub
    'procédure de vérification de la licence ce doit se lancer à l'ouverture du logiciel sauf si déjà activé.
    Private Sub ProcedureActivation()
        ' The licence form opens only when licenceStatus reports False; frmMain_Load calls this
        ' before displaylabel, so the form appears at startup for an unactivated copy.
        If velrinix.licenceStatus() = False Then
            Cursor = Cursors.WaitCursor
            Licence8.WindowState = FormWindowState.Normal
            Licence8.Show()
            Cursor = Cursors.Default
        End If
    End Sub
    Private Sub Init()
        ' Consultations becomes a child of this MDI window; Init runs only after OpenFile's
        ' structure check returns 0 or a repair succeeds.
        Consultations.MdiParent = Me
        ' No Dock here: under Mono a docked MDI child that is also maximized resizes itself forever.
        Consultations.WindowState = FormWindowState.Maximized

        Try
            ' The caption shows the decoded stored path, which at this point already ends in .mdb
            ' because OpenFile converted it before checking.
            Consultations.Text = "Cabinet : " + enigma.Decoding(My.Settings.CheminAcces)
            Consultations.Show()
            ' The open item stays disabled while a database is shown; the close and quit handlers
            ' turn it back on.
            mnuOuvrirLeCabinet.Enabled = False
            MiseAJourDisponibleToolStripMenuItem.Visible = False
            Maj_Affichage_MenuOuvrirClean(False)
        Catch exp As Exception
            ' A failure here is only logged: menus keep their state and OpenFile still reports
            ' success.
            log("Exception Sub Init in frmMain.vb (la fenêtre consultation ne s'ouvre pas) : " & exp.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the File menu from the stored path; passing vide = True is how callers drop the current
    ''' database, since that branch clears both path and password.
    ''' </summary>
    Public Sub Maj_Affichage_MenuOuvrirClean(vide As Boolean)
        'cette petite procedure vérifie si un fichier est chargé ou non. Si non, elle désactive la fonction fermer et affiche un message de prévention
        ' vide doit être sur false sauf programmation spécifique
        If ClassVelriNix.IsCheminAcces_isMDB_Format Or ClassVelriNix.IsCheminAcces_isVCB_Format Then
            ' Example: a valid .mdb path with vide = True still takes this branch, so after a
            ' close or a failed open the path and password are emptied and New is enabled again.
            If (vide Or ExtractBasename_from_CheminAccess() = "") Then
                NouveauToolStripMenuItem.Enabled = True
                mnuOuvrirLeCabinet.Text = langue.label(1) & "..."
                mnuFermerCabinet.Text = langue.label(2)
                mnuFermerCabinet.Enabled = False
                ' Path and password are cleared as a pair in every branch that clears either, and
                ' the same happens below when the path is neither .mdb nor .vcb.
                My.Settings.CheminAcces = ""
                My.Settings.Acces = ""
            Else
                ' With a loaded base, both captions gain its base name and New is disabled so a
                ' second base cannot be created over it.
                mnuOuvrirLeCabinet.Text = langue.label(1) & " " & ClassVelriNix.ExtractBasename_from_CheminAccess()
                mnuFermerCabinet.Text = langue.label(2) & " " & ClassVelriNix.ExtractBasename_from_CheminAccess()
                mnuFermerCabinet.Enabled = True
                NouveauToolStripMenuItem.Enabled = False
            End If
        Else
            NouveauToolStripMenuItem.Enabled = True
            mnuOuvrirLeCabinet.Text = langue.label(1) & "..."
            mnuFermerCabinet.Text = langue.label(2)
            mnuFermerCabinet.Enabled = False
            My.Settings.CheminAcces = ""
            My.Settings.Acces = ""
        End If


    End Sub

    Public Sub displaylabel()
        ' Each caption comes from langue.label by fixed index, so this must run again after
        ' langue.FormOption changes the language, as FrançaisToolStripMenuItem_Click does.
        mnuMenu.Text = langue.label(0)
        Maj_Affichage_MenuOuvrirClean(False)
        NouveauToolStripMenuItem.Text = langue.label(3)
        EnregistrementToolStripMenuItem.Text = langue.label(6)
        QuitterToolStripMenuItem.Text = langue.label(384)
        Me.Text = langue.label(10)
        ' The status strip is rebuilt last so its labels are fresh whenever the captions are.
        StripStatus()
    End Sub

    ''' <summary>
    ''' Fills the three status labels in turn: backup age, version state and licence state.
    ''' </summary>
    Public Sub StripStatus()
        Dim resdisplay As String = ""
        'gestion du status strip
        'mise à jour du label de la dernière backup avec le choix de la couleur
        If My.Settings.MakeManualBackup Then
            ' DateDiff with DateInterval.Day counts calendar-day boundaries, not 24-hour spans: a
            ' backup yesterday at 23:00 checked today at 01:00 gives 1, and only a backup on
            ' today's date gives 0 and the "< 24H" text.
            Dim jour As Integer = DateDiff(DateInterval.Day, My.Settings.LastDateBackup, Date.Now())
            ' Example: with DaysInterBackup = 7, a backup 7 days old still shows "7 jours" with
            ' the check icon, and at 8 days the warning icon appears.
            If jour > My.Settings.DaysInterBackup Then
                resdisplay = " Pas de sauvegarde récente"
                Backup_label.Image = My.Resources.warningORc
            Else
                If jour = 0 Then
                    resdisplay = " Dernière sauvegarde < 24H "
                Else
                    resdisplay = " Dernière sauvegarde : " & jour.ToString & " jours "
                End If

                Backup_label.Image = My.Resources.check
            End If
        Else
            resdisplay = "Aucune sauvegarde programmée"
            Backup_label.Image = My.Resources.warningORc
        End If
        Backup_label.Text = resdisplay
        Backup_label.ToolTipText = "Dernière sauvegarde complète dans : " & My.Settings.LastFolderBackup
        'Etat version
        If ClassVelriNix.Version <> My.Settings.Version Then
            resdisplay = "Obsolète" & " (" & ClassVelriNix.Version & ")"
            Version_label.Image = My.Resources.warningORc
        Else
            resdisplay = ClassVelriNix.Version
            Version_label.Image = My.Resources.check
        End If
        Version_label.Text = resdisplay
        Version_label.ToolTipText = "" 'inutile d'encombrer de texte vu que le détail est dans la fenêtre d'update
        'licence
        Select Case velrinix.getDayRemain
            Case <= 0
                licence_label.Visible = True
                licence_label.Image = My.Resources.keyreg
                licence_label.Text = "Licence expirée"
            Case 1 To 14
                licence_label.Visible = True
                licence_label.Image = My.Resources.warningORc
                licence_label.Text = "Votre licence expire dans " & velrinix.getDayRemain.ToString & " jour(s)"
            Case 15 To 599
                licence_label.Visible = True
                licence_label.Text = "Licence annuelle"
                licence_label.Image = My.Resources.check
            Case > 600
                licence_label.Visible = True
                licence_label.Text = "Licence perpétuelle"
                licence_label.Image = My.Resources.check
        End Select
    End Sub


    ''' <summary>
    ''' Sub Nom: frmMain_Load
    ''' Inputs: les inputs sont les paramétres standard du loader.
    ''' Outputs: les outputs sont la lancement de divers procédures de vérification de l'état du fichier, levée
    '''             du drapeau DevModeActivated, vérification de la conformité de la version.
    ''' Process (procédure): 1 Module désactivé de sauvegarde automatique. -> Log
    '''                      2 Configuration de la petite ligne status en bas à droite -> log
    '''                      3 Levée du drapeau DevModeActivated
    '''                      4 lancement de la procédure openwithme (permet d'ouvrir des fichiers .vcb
    '''                      5 récupération de la version la plus haute uniquement sur le serveur.
    '''                      6 Test pour savoir si MS Word est installé.
    '''                      7 Lancement de la fenêtre Activation si pas activé.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Holds the answer to the backup question asked further down.
        Dim r As Microsoft.VisualBasic.MsgBoxResult
        ' Log housekeeping runs before the session header so the header starts the new session's
        ' entries.
        Maintenance_log()
        log("")
        log("======= Nouvelle session VelriNix [Version " & ClassVelriNix.Version & "] =======")

        'sauvegarde
        Backup_label.Text = "Connexion au serveur veuillez patienter......"
        ' Placeholder text and icon; displaylabel calls StripStatus later in this method, which
        ' replaces both.
        Backup_label.Image = My.Resources.keyreg
        log("STATUS SAUVEGARDE pour cette session :  dans " & My.Settings.LastFolderBackup & " le " & My.Settings.LastDateBackup)

        'mode DEV UNIQUEMENT
        ResetLicenceDEVToolStripMenuItem.Visible = False
        '# Ouverture par click droit
        openWithMe.GetArgument()

        MiseAJourDisponibleToolStripMenuItem.Visible = False
        ' noproxy is reset to False and FormStartLocationManual set to True at each start,
        ' whatever the previous session left.
        My.Settings.noproxy = False
        My.Settings.FormStartLocationManual = True

        ' ProgressBar
        ProgressBar.Visible = False

        'test pour savoir si office est installé
        Try
            ' Any exception from office_.enable is taken to mean Word is missing or unsupported;
            ' isWordInstalled is set False only on that path.
            office_.enable()
        Catch ex As Exception
            isWordInstalled = False
            log("MS WORD n'est pas installé ou la version installée n'est pas supportée. Pas d'accès aux options de facturation et d'exportation.")
        End Try

        'définition de la langue
        My.Settings.langue = "fr"
        langue.FormOption()
        'lancement du test de validation de la licence
        ProcedureActivation()
        displaylabel()

        ' The licence reset item follows AdvancedUser only here at load; toggling the demo menu
        ' later does not change its visibility.
        If AdvancedUser = True Then
            ResetLicenceDEVToolStripMenuItem.Visible = True
        Else
            ResetLicenceDEVToolStripMenuItem.Visible = False
        End If
        ' When alerts are on and manual backups are off, the user is asked to turn them back on;
        ' message 107 follows only if the answer was No, since Yes sets the flag first.
        If My.Settings.alert Then
            If Not My.Settings.MakeManualBackup Then
                ' The status strip was built before this question, so the backup label keeps its
                ' earlier text until StripStatus runs again.
                r = MsgBox("Voulez vous réactiver les sauvegardes automatiques (recommandé) ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Assistance")
                If r = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                    My.Settings.MakeManualBackup = True
                End If
                If My.Settings.MakeManualBackup = False Then
                    langue.message("107", MsgBoxStyle.Critical)
                End If
            End If
        End If

        ' After an unplanned stop, Fermer is enabled so its handler can run CheckBDD on the stored
        ' path even though nothing was opened this session.
        If My.Settings.crash Then
            MsgBox("VelriNix a récupéré d'un arrêt non planifié. Si l'erreur persiste, utilisez le menu ? > signaler une erreur.", MsgBoxStyle.Exclamation, "Récupération")
            log("VelriNix a récupéré d'un arrêt non planifié. La base peut avoir été endommagée.")
            mnuFermerCabinet.Enabled = True
        End If
        ' A version mismatch always shows the update menu item; the update window opens only when
        ' the server answers, otherwise questionnaire access is turned off and the offline notice
        ' shown.
        If ClassVelriNix.Version <> My.Settings.Version Then
            MiseAJourDisponibleToolStripMenuItem.Visible = True
            If ClassVelriNix.ServeurOnLine = True Then
                velrinix_update.StartPosition = FormStartPosition.CenterScreen
                velrinix_update.TopMost = True
                velrinix_update.Show()
            Else
                ClassVelriNix.AccesQuestionnaires = False
                ClassVelriNix.informationServeurOffline()
            End If
        Else
            MiseAJourDisponibleToolStripMenuItem.Visible = False
        End If
        '# Traitement sur click droit
        If openWithMe.GetArgument = True Then
            ' GetArgument was already called above, and here its Boolean result decides whether
            ' the open handler runs; the literal 1 fills the sender slot, which that handler does
            ' not read.
            OuvrirLeCabinetToolStripMenuItem_Click(1, e)
        End If

        'test de connexion
        If My.Computer.Network.IsAvailable = False Then
            ClassVelriNix.AccessYoutube = False
        End If
        VidéosDeFormationsToolStripMenuItem.Visible = ClassVelriNix.AccessYoutube

        log("Configuration de l'application terminée.")

    End Sub

    Private Sub MiseAJourDisponibleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MiseAJourDisponibleToolStripMenuItem.Click
        ' Same update path as at load: open the update window centred and on top when the server
        ' answers, otherwise the offline notice.
        If ClassVelriNix.ServeurOnLine = True Then
            velrinix_update.StartPosition = FormStartPosition.CenterScreen
            velrinix_update.TopMost = True
            velrinix_update.Show()
        Else
            ClassVelriNix.informationServeurOffline()
        End If
    End Sub

    Private Sub AProposDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Normal restores the About box if it was left minimized.
        AboutBox.WindowState = FormWindowState.Normal
        AboutBox.Show()
    End Sub


    ''' <summary>
    ''' Deletes the .mdb or .vcb sibling of the stored database path, chosen by type; callers use
    ''' Call and ignore the Boolean result.
    ''' </summary>
    Private Function Supprime_(type As String) As Boolean 'repartition sur deux menu donc préférable d'en faire une fonction.

        Dim Bdd As String = enigma.Decoding(My.Settings.CheminAcces)
        ' Both siblings come from cutting the last three characters of the decoded path:
        ' "C:\Cab\base.vcb" gives "C:\Cab\base.mdb" and "C:\Cab\base.vcb", so the path must end in
        ' a three-letter extension.
        Dim patterBdd_mdb As String = Bdd.Substring(0, Bdd.Length() - 3) & "mdb"
        Dim patterBdd_vcb As String = Bdd.Substring(0, Bdd.Length() - 3) & "vcb"
        Dim mafilebidon As String = ""
        ' The early False return needs both the stored path and its .vcb sibling to be missing; if
        ' either exists the delete is attempted.
        If Not My.Computer.FileSystem.FileExists(Bdd) And Not My.Computer.FileSystem.FileExists(patterBdd_vcb) Then
            Return False
        End If

        Try


            If type = "mdb" Then mafilebidon = patterBdd_mdb
            If type = "vcb" Then mafilebidon = patterBdd_vcb
            If type <> "mdb" And type <> "vcb" Then
                MsgBox("Le type de fichier a supprimer n'a pas été spécifié !", MsgBoxStyle.Critical, "Erreur Développement")
            End If

            ' A failing delete lands in the Catch, which shows the error text and returns False.
            My.Computer.FileSystem.DeleteFile(mafilebidon)
            Return True

        Catch ex As Exception
            langue.message(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Asks for a .vcb file and stores its encoded path with an empty password; returns True only
    ''' after the path is saved, and False on cancel, a rejected folder, a refused overwrite or an
    ''' exception.
    ''' </summary>
    Private Function OpenVelriNixFile() As Boolean

        Try

            Dim myAlgo As New RC4 ' tentative de rc4.

            ' *******************************
            OpenFileAccess.Filter = "Fichiers VelriNix(*.vcb)|*.vcb"
            OpenFileAccess.FileName = "*.vcb"
            OpenFileAccess.DefaultExt = ""
            OpenFileAccess.Title = "Sélectionnez votre Fichier VelriNix"
            ' The dialog starts in My Documents and lists only .vcb files.
            OpenFileAccess.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            If OpenFileAccess.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim cheminAcces As String = OpenFileAccess.FileName ' Pour simplifier les Fonctions...

                ' Couper à 3 caràcteres " . " + "vcb" Et tester si "mdb" existe ?
                ' si oui alors Log et demander si on ecrase.

                If IsCryptageOK(OpenFileAccess.FileName) = False Then
                MsgBox("Ce répertoire contient des caractères non valides, veuillez choisir un autre répertoire ou contacter le support.", MsgBoxStyle.Critical, "Nom du répertoire invalide")
                Return False
            End If

            ' Example: "D:\Cab\base.vcb" gives extension "vcb" and ExtractFilename "D:\Cab\base.",
            ' so appending "mdb" tests for "D:\Cab\base.mdb".
            Dim ExtractExtension As String = cheminAcces.Substring(cheminAcces.Length - 3, 3)
            Dim ExtractFilename As String = cheminAcces.Substring(0, cheminAcces.Length - 3)

            If ExtractExtension = "vcb" Then
                If My.Computer.FileSystem.FileExists(ExtractFilename & "mdb") Then
                    log("[OPENDIALOG] Le fichier existe déjà en MDB.")
                    ' Message 67 asks before continuing when a decrypted copy already exists;
                    ' Cancel leaves the settings untouched.
                    If langue.message("67", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                        Return False
                    Else
                        ' Nothing is deleted here; the consent is only logged and the flow goes on
                        ' to OpenFile, whose decrypt step works on the same base name.
                        log("[OPENDIALOG] Le fichier Access sera écrasé suite à l'accord donné par le client.")
                    End If
                End If
            End If

            ' The password is emptied with the new path so a password kept from an earlier base is
            ' never paired with this file; OpenFile asks for a new one.
            My.Settings.CheminAcces = enigma.Encoding(OpenFileAccess.FileName)
            My.Settings.Acces = ""
            My.Settings.Save()

            Return True

            End If

            Return False

        Catch ex As Exception
            langue.message(ex.ToString, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    ' MAJ Fonction Ouvrir un fichier Crypté VelriNix 
    Private Function OpenFile() As Boolean

        '   Recupération de la clé et enregistrement
        Dim PassWord As String = ""

        ' Cancelling the password dialog returns False before any file or setting changes.
        If DialogPassWord.ShowDialog = Windows.Forms.DialogResult.OK Then

            PassWord = DialogPassWord.TextBox1.Text
            ' The password is encoded and saved before the decrypt and check steps, which are
            ' called without arguments.
            My.Settings.Acces = enigma.Encoding(PassWord)
            My.Settings.Save()

        Else
            Return False

        End If

        Cursor = Cursors.WaitCursor

        ' Decryptage s'il est crypté
        ' Si Fichier Vcb = Crypté vers fichier mdb
        ' Si fichier mdb alors Ne fais rien
        If ClassVelriNix.IsCheminAcces_isVCB_Format Then
            Call fichier.DecryptFile()
        End If

        ' Maj Log
        log("[OPENFILE] Tentative d'ouverture de la base " & enigma.Decoding(My.Settings.CheminAcces))

        ' *******************************
        If ClassVelriNix.ConvertCheminAcces_en_mdb = False Then

            ' Maj Log
            log("La conversion du nom de la base en .mdb a échoué...")

            MsgBox("oups, une erreur inconnue est survenue." & vbCrLf & "Veuillez vérifier votre fichier et/ou son support", MsgBoxStyle.Critical, "Echec de l'ouverture du fichier")
            Cursor = Cursors.Default
            Return False

        End If

        ' Verification avec la nouvelle methode de harmonisation de la BDD
        Dim r As Integer = BddVerif.CheckBDD(False)
        ' Saved right after the check so the converted .mdb path is persisted whatever the result.
        My.Settings.Save()

        Cursor = Cursors.Default


        If r = 0 Then
            ' On success the .vcb is removed, so only the decrypted .mdb remains while the base is
            ' open.
            Call Supprime_("vcb") ' Supprimer Fichier Vcb
            NouveauToolStripMenuItem.Enabled = False
            Call Init() ' Ouvre la fenêtre consultation et desactive le menu ouvrir fichier
            Cursor = Cursors.Default

            ' Maj Log
            log("La base de donnée a été validée par [OPENFILE]")
            Return True

        Else


            Select Case r

                ' Cases 5, 6 and 7 delete the decrypted .mdb and switch the stored path back to
                ' .vcb; cases 4 and Else only switch the path back.
                Case 5
                    log("WARNING CHECKBBD : Catch 5 - Erreur sur la structure non réparable par le logiciel")
                    Call Supprime_("mdb")
                    MsgBox("Votre base de données semble endommagée." & vbCrLf & "Utilisez votre sauvegarde.", MsgBoxStyle.Critical, "Fichier endommagé")
                    Call ClassVelriNix.ConvertCheminAcces_en_vcb()
                    Cursor = Cursors.Default
                    Return False

                Case 6
                    log("WARNING CHECKBBD : #6 - Connexion au fichier impossible soit mot de passe invalide soit fichier endommagé ou pb d'accès.")
                    Call Supprime_("mdb")
                    ' Cases 6 and 7 also empty the stored password, since it may be the cause of
                    ' the failure.
                    My.Settings.Acces = "" ' Supprimer Mot de passe de Setting.
                    If MsgBox("Mot de passe incorrect ou votre fichier est inaccessible." & vbCrLf & "Souhaitez vous consulter l'aide à ce sujet ?", MsgBoxStyle.YesNo, "Fichier non décrypté") = vbYes Then
                        Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "Mot de passe invalide")
                    End If
                    Call ClassVelriNix.ConvertCheminAcces_en_vcb()
                    Cursor = Cursors.Default
                    Return False

                    ' Erreur ISAM dangereux pour votre base MDB il se peut que l'un des caracteres du nom empeche MDB de lire la base.
                Case 7
                    log("WARNING CHECKBBD : #7 - Erreur ISAM (peut-être pb de caractères ou de ponctuations dans le nom du fichier.")
                    Call Supprime_("mdb")
                    My.Settings.Acces = "" ' Supprimer Mot de passe de Setting.
                    MsgBox("Pilote ISAM introuvable. Cette erreur peut survenir si vous avez utilisé certains caractères spéciaux ou ponctuations dans le nom du répertoire.", MsgBoxStyle.Exclamation, "Erreur lors de l'accès à votre fichier")
                    Call ClassVelriNix.ConvertCheminAcces_en_vcb()
                    Cursor = Cursors.Default
                    Return False

                Case 4
                    log("WARNING CHECKBBD : #4 - le fichier n'existe pas.")
                    MsgBox("Le fichier n'existe pas ou n'est pas accessible.", MsgBoxStyle.Exclamation, "Fichier introuvable")
                    Call ClassVelriNix.ConvertCheminAcces_en_vcb()
                    Cursor = Cursors.Default
                    Return False

                ' Message 116 offers a repair; Yes reruns CheckBDD(True), and a 0 result then
                ' follows the same steps as a valid base.
                Case 1

                    Cursor = Cursors.Default
                    If langue.message("116", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Cursor = Cursors.WaitCursor
                        If BddVerif.CheckBDD(True) = 0 Then
                            log("WARNING CHECKBBD : Le client a demandé une réparation de la structure qui s'est correctement déroulée.")
                            Call Supprime_("vcb")
                            NouveauToolStripMenuItem.Enabled = False
                            Call Init() ' Ouvre la fenêtre consultation et desactive le menu ouvrir fichier
                            Cursor = Cursors.Default
                            Return True
                        Else
                            log("WARNING CHECKBBD : Le client a demandé une réparation de la structure mais elle a échoué.")
                            langue.message("94", MsgBoxStyle.Critical)
                            Cursor = Cursors.Default

                            Call ClassVelriNix.ConvertCheminAcces_en_vcb()

                            Return False
                        End If
                    Else
                        log("WARNING CHECKBBD : #1 La structure de la base est incorrecte mais le client n'a pas lancé la réparation.")
                        Call Supprime_("mdb")
                        langue.message("94", MsgBoxStyle.Critical)
                        Cursor = Cursors.Default

                        Call ClassVelriNix.ConvertCheminAcces_en_vcb()

                        Return False
                    End If
                Case Else
                    log("WARNING CHECKBBD : Oups une erreur non prévue est survenue.")
                    MsgBox("Votre fichier semble endommagé. Veuillez utilisez le rapport d'erreur pour plus d'informations." & vbCrLf & "Utilisez votre sauvegarde.", MsgBoxStyle.Critical, "Fichier endommagé")
                    Call ClassVelriNix.ConvertCheminAcces_en_vcb()
                    Cursor = Cursors.Default
                    Return False
            End Select
        End If

    End Function

    ''' <summary>
    ''' Also called from frmMain_Load when the program was started with a file argument.
    ''' </summary>
    Private Sub OuvrirLeCabinetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOuvrirLeCabinet.Click

        'test d'ouverture
        ' Recupération du Fichier
        If Checkbddfilename() Then ' ROUTINE dans ClassVelriNix
            If OpenFile() Then
                Call Maj_Affichage_MenuOuvrirClean(False)
                Message456.Text = Decoding(My.Settings.CheminAcces)
            Else
                Message456.Text = "Acune donnée chargée"
                ' Passing True clears the stored path and password after a failed open.
                Call Maj_Affichage_MenuOuvrirClean(True)
            End If
            Exit Sub
        End If


        ' Status text shows the chosen path before the password is asked, and is replaced by the
        ' result once OpenFile returns.
        If OpenVelriNixFile() Then

            ' Affichage du Nom de base à l'utilisateur de la machine.
            Message456.Text = Decoding(My.Settings.CheminAcces)

            If OpenFile() Then
                Call Maj_Affichage_MenuOuvrirClean(False)
                Message456.Text = Decoding(My.Settings.CheminAcces)
            Else
                Call Maj_Affichage_MenuOuvrirClean(True)

                ' Affichage du Nom de base à l'utilisateur de la machine.
                Message456.Text = "Acune donnée chargée"
            End If
        Else

            ' le utilisateur appuie sur cancel ou tout autre erreurs imprévues
            ' Le Stockage du Chemin d'Acces renvoi a VIDE

            My.Settings.CheminAcces = ""

            ' Affichage du Nom de base à l'utilisateur de la machine.
            Message456.Text = "Acune donnée chargée"
            ' Cancel or an error in the dialog ends with no path and no password stored.
            Call Maj_Affichage_MenuOuvrirClean(True)

        End If

    End Sub

    Private Sub QuitterToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitterToolStripMenuItem.Click
        ' Both the child and the main form close only inside this test; the open item is
        ' re-enabled before the main form closes.
        If Not IsNothing(Consultations) Then
            Consultations.Close()
            mnuOuvrirLeCabinet.Enabled = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Closing runs the structure check first; on 0 the child closes and the emptied path and
    ''' password are saved, with label 466 shown next to the warning icon.
    ''' </summary>
    Private Sub mnuFermerCabinet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFermerCabinet.Click

        'la version est d'abord vérifié et compactée
        If BddVerif.CheckBDD(False) = 0 Then
            If Not IsNothing(Consultations) Then
                Cursor.Current = Cursors.WaitCursor
                Consultations.Close()
                mnuOuvrirLeCabinet.Enabled = True
                mnuOuvrirLeCabinet.Text = langue.label(1)
                mnuFermerCabinet.Text = langue.label(2)
                My.Settings.Acces = ""
                My.Settings.CheminAcces = ""
                My.Settings.Save()
                Maj_Affichage_MenuOuvrirClean(True)

                ' Maj_Affichage_MenuOuvrirClean(True) above has already restored the plain
                ' captions, so only the status message is set here.
                Message456.Text = langue.label(466) ' CST_240110 FICHIER VEROUILLE.

                ' Affichage d'Icone verouillé
                Message456.Image = My.Resources.warningORc

                Cursor.Current = Cursors.Default
            End If
        Else
            ' On a failed check the settings are emptied but not saved here, the child window is
            ' left as it is, and label 467 is shown.
            My.Settings.CheminAcces = ""
            My.Settings.Acces = ""
            mnuOuvrirLeCabinet.Text = langue.label(1)
            mnuFermerCabinet.Text = langue.label(2)
            Maj_Affichage_MenuOuvrirClean(True)
            Message456.Text = langue.label(467) ' CST_240111 Erreur irrécupérable.
            Message456.Image = My.Resources.warningORc
        End If


    End Sub

    Private Sub OptionsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        ' The default instance of frmPreference is kept in the public field before being shown.
        fPreference = frmPreference
        fPreference.Show()
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        log("======= Fin de la session VelriNix [Version " & ClassVelriNix.Version & "] =======")
    End Sub


    Private Sub AnglaisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FrançaisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Language and help file are set together and saved, then labels are reloaded and
        ' reapplied.
        My.Settings.langue = "fr"
        My.Settings.helpfile = "velrinix.chm"
        My.Settings.Save()
        langue.FormOption()
        displaylabel()
    End Sub

    Private Sub ModeDemoFullVersionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ModeDemoFullVersionToolStripMenuItem.Click
        ' AdvancedUser follows the check state of this item; frmMain_Load reads it to show the
        ' licence reset item.
        If ModeDemoFullVersionToolStripMenuItem.Checked Then
            AdvancedUser = True
        Else
            AdvancedUser = False
        End If
    End Sub

    Private Sub TestFormCountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Shows how many forms the application has open.
        langue.message("Count Form : " & My.Application.OpenForms.Count, MsgBoxStyle.Information)
    End Sub

    Private Sub StatusStrip1_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StatusStripOLD.ItemClicked
        ' ********************************************************************************************************************
        ' Procédure permettant de rafraichir le Status Strip
        ' ********************************************************************************************************************
        StripStatus()
    End Sub


    Private Sub ManuelDutilisationDeVelriNixToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the help file at its "Accueil" keyword.
        Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "Accueil")
    End Sub

    Private Sub AssistanceTechniqueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' Any failure to start the site link is ignored without a message.
            Process.Start(sitetech)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub AidezMoiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' Support is offered only when IsPrntInstall is set; the client email from settings is
            ' appended to the Assistance address.
            If Not IsPrntInstall Then
                MsgBox("Vous devez enregistrer votre logiciel avant de pouvoir bénéficier de l'assistance technique !", MsgBoxStyle.Critical, "Assistance Technique")
            Else
                Process.Start(Assistance & My.Settings.emailclient)
            End If

        Catch ex As Exception
            langue.message("Impossible d'ouvrir le navigateur" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub NouveauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NouveauToolStripMenuItem.Click
        ' MAJ 17/11/08 ajout de la fenetre de demarage.
        Started.Show()

        ' Mise à Jour Menu de Base.
        Call Maj_Affichage_MenuOuvrirClean(True)

    End Sub

    Private Sub VidéosDeFormationAuLogicielToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        '   Ouverture de la chaine YouTube
        Try

            ' A failure to open the link is reported with the exception message instead of being
            ' ignored.
            Process.Start(chaineYouTube)

        Catch ex As Exception

            langue.message("Impossible d'ouvrir le navigateur" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    Private Sub ManuelDutilisationDuLogicielToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ManuelDutilisationDuLogicielToolStripMenuItem.Click
        Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "Accueil")
    End Sub

    Private Sub VidéosDeFormationsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VidéosDeFormationsToolStripMenuItem.Click
        'Ouverture de la chaine Youtube
        Try
            ' Same as the other video item: open the channel link, report any failure.
            Process.Start(chaineYouTube)
        Catch ex As Exception
            langue.message("Impossible d'ouvrir le navigateur" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    '############# 0.44 ##########################
    Private Sub RepporterUnErreurQuestionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Failures are ignored, as in AssistanceTechniqueToolStripMenuItem_Click.
            Process.Start(sitetech)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    '###################################################
    Private Sub AProposDeVelriNixToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AProposDeVelriNixToolStripMenuItem.Click
        AboutBox.WindowState = FormWindowState.Normal
        AboutBox.Show()
    End Sub

    Private Sub AssistanceTechniqueToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles AssistanceTechniqueToolStripMenuItem.Click
        ' The FAQ link opens only when the server answers and the copy is registered; otherwise
        ' the offline notice or the registration message is shown.
        If ClassVelriNix.ServeurOnLine = True Then
            Try
                If Not IsPrntInstall Then
                    MsgBox("Vous devez enregistrer votre logiciel avant de pouvoir bénéficier de l'assistance technique !", MsgBoxStyle.Critical, "Assistance Technique")
                Else
                    Process.Start(urlFAQ)
                End If
            Catch ex As Exception
                langue.message("Impossible d'ouvrir le navigateur" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        Else
            ClassVelriNix.informationServeurOffline()
        End If
    End Sub

    Private Sub RestaurerÀPartirDuneSauvegardeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RestaurerÀPartirDuneSauvegardeToolStripMenuItem.Click
        '########################
        ' Lancement de la restoration
        '########################
        If Not (ClassVelriNix.IsCheminAcces_isMDB_Format) Then
            Restore()
        Else
            MsgBox("Vous devez d'abord vérouiller/fermer votre base de données (Fichier > Vérouiller) avant de lancer le processus de restauration.", MsgBoxStyle.Information, "Sauvegarde")
            ' The menu is refreshed so its captions match the base still loaded.
            Call Maj_Affichage_MenuOuvrirClean(False)
        End If

    End Sub

    ''' <summary>
    ''' Restores a backup archive: pick a .zip from the last backup folder, check it, choose a
    ''' target folder, then unzip; cancelling either dialog ends without a message.
    ''' </summary>
    Private Sub Restore()
        Dim dlg As New FolderBrowserDialog
        Dim File As String = ""


        With OpenFileAccess
            .Filter = "Fichier de Sauvegarde (*.zip)|*.zip"
            .FileName = "*.zip"
            .DefaultExt = ""
            .Title = "Sélectionnez votre fichier de sauvegarde"
            .InitialDirectory = My.Settings.LastFolderBackup
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                File = .FileName
            Else
                Exit Sub
            End If
        End With
        ' isValide's result is converted with CBool before testing; an invalid archive gets only
        ' an error message.
        If CBool(zip.isValide(File)) Then
            '###########################
            ' Choix de l'endroit ou vous voulez installer le fichier.
            '###########################
            dlg.Description = "Choisissez le répertoire où vous souhaitez installer votre base de données :"
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The target folder goes through the same IsCryptageOK test as database paths
                ' before anything is extracted.
                If IsCryptageOK(dlg.SelectedPath) Then

                    ' The two messages reflect unzip's Boolean result; its failure message states
                    ' that no file was changed.
                    If zip.unzip(dlg.SelectedPath, File) Then
                        ' Sauvegarde effectuée avec succés.
                        ' ***************************************
                        ' [msgbox 89]
                        MsgBox("La sauvegarde s'est correctement installée ! ", MsgBoxStyle.Information, "Restauration de votre sauvegarde")
                        ' ***************************************
                    Else
                        ' Sauvegarde avortée.
                        ' ***************************************
                        ' [msgbox 88]
                        MsgBox("L'installation de la sauvegarde a été annulée. Aucun fichier n'a été modifié.", MsgBoxStyle.Exclamation, "Abandon de la restauration")
                        ' ***************************************
                    End If

                Else
                    ' VelriNix ne veut pas acceder au répertoire 
                    ' ***************************************
                    ' [msgbox 87]
                    MsgBox("Ce répertoire contient des caractères non valides, veuillez choisir un autre répertoire ou contacter le support.", MsgBoxStyle.Critical, "Restauration impossible ici")
                    ' ***************************************
                End If
            End If
        Else
            ' Fichier non valide
            ' ***************************************
            MsgBox("Ce fichier n'est pas une archive VelriNix valide.", MsgBoxStyle.Critical, "Echec de la restauration")
            ' ***************************************
        End If
    End Sub


    Private Sub EnvoyerLeJournalDerreurToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EnvoyerLeJournalDerreurToolStripMenuItem.Click
        ' Opens the support mail form.
        MailSupport.Show()
    End Sub

    ' MAJ 09/10/2015 Objectif pour v0.70.114
    Private Sub Version_label_Click(sender As System.Object, e As System.EventArgs) Handles Version_label.Click
        ' renvoi vers le module MAJ
        If ClassVelriNix.ServeurOnLine = True Then
            ' Clicking the version label opens the update window the same way as the menu item.
            velrinix_update.StartPosition = FormStartPosition.CenterScreen
            velrinix_update.TopMost = True
            velrinix_update.Show()
        Else
            ClassVelriNix.informationServeurOffline()
        End If

    End Sub

    Private Sub licence_label_Click(sender As System.Object, e As System.EventArgs) Handles licence_label.Click
        ' Under 15 days, matching the expired and warning cases in StripStatus, the click opens
        ' the licence page with the client email as a query value; otherwise it only confirms
        ' activation.
        If velrinix.getDayRemain() < 15 Then
            ' renvoi vers le module de licence
            If ClassVelriNix.ServeurOnLine = True Then

                ' Cela ouvre le navigateur par défaut de windows à l'adresse renseigné.
                Try
                    ' Browser start failures are ignored.
                    Process.Start(ClassVelriNix.lostURL & "?mail=" & My.Settings.emailclient)
                Catch ex As Exception
                End Try
            Else
                ' Shows the offline notice when the server does not answer.
                informationServeurOffline()
            End If
        Else
            MsgBox("Votre licence est correctement activée.", MsgBoxStyle.Information, "Etat de votre licence")
        End If

    End Sub

    Private Sub Backup_label_Click(sender As System.Object, e As System.EventArgs) Handles Backup_label.Click
        ' ouvre le dossier de la dernière sauvegarde
        Dim path As String = My.Settings.LastFolderBackup
        ' The folder of the last backup: "D:\Sauv\jeu.zip" gives "D:\Sauv"; no backup yet opens nothing.
        If path <> "" Then path = IO.Path.GetDirectoryName(path)
        ' A missing folder does nothing, and errors from starting Explorer are ignored.
        If My.Computer.FileSystem.DirectoryExists(path) Then
            Try
                Process.Start(path)
            Catch ex As Exception
            End Try
        End If

    End Sub

    Private Sub Message456_Click(sender As System.Object, e As System.EventArgs) Handles Message456.Click
        ' recupère le chemin d'acces
        Dim Bdd As String = Decoding(My.Settings.CheminAcces)
        ' Paths shorter than four characters are ignored, since the extension cut below would fail
        ' on them.
        If Bdd.Length < 4 Then Exit Sub
        ' The client folder sits next to the base: "D:\Cab\base.mdb" gives "D:\Cab\base_dossiers\"
        ' once the four-character extension is replaced.
        Dim RepertoireDossier As String = Bdd.Substring(0, Bdd.Length() - 4) & "_dossiers" & IO.Path.DirectorySeparatorChar

        ' mise à jour 15/10/2015 Barre d'etat.
        Console.WriteLine(RepertoireDossier)

        'ouvre l'explorateur à l'emplacement présent sauf si la base ne contient pas de client
        If My.Computer.FileSystem.DirectoryExists(RepertoireDossier) Then

            ' Ouverture du Répertoire
            Try
                Process.Start(RepertoireDossier)
            Catch ex As Exception
            End Try

            ' Mise à jour DU noeud Répertoire Dossiers.
            ' Avec l'icone approprié.
            Message456.Image = My.Resources.check

        Else
            ' Mise à jour DU noeud Répertoire Dossiers.
            ' Avec l'icone approprié.
            Message456.Image = My.Resources.warningORc

            ' Help about the folder is shown only while the consultation window is visible, so
            ' clicking with no base open only changes the icon.
            If Consultations.Visible = True Then
                ' Affiche l'aide à l'utilisateur
                Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "repertoire_dossiers")
            End If
        End If
    End Sub

    Private Sub frmMain_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved


    End Sub

    Private Sub ResetLicenceDEVToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ResetLicenceDEVToolStripMenuItem.Click
        ' Clears the stored licence values in memory; nothing is saved here, so they persist only
        ' if another step calls Save.
        My.Settings.Cle = ""
        My.Settings.emailclient = ""
        My.Settings.licence2 = ""
        My.Settings.activate = ""
        My.Settings.dLimite = ""
        My.Settings.licenceActivation = 0
    End Sub

    Private Sub VérifierMaLicenceToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VérifierMaLicenceToolStripMenuItem.Click
        '############################################
        ' 08/01/2017 VÉRIFIER SA LICENCE.
        '############################################
        ' Cela ouvre le navigateur par défaut de windows à l'adresse renseigné.
        Try

            ' Opens the licence page without the email query used by licence_label_Click; failures
            ' are ignored.
            Process.Start(ClassVelriNix.lostURL)

        Catch ex As Exception

        End Try
    End Sub
End Class
