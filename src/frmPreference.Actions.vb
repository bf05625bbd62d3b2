' Event handlers behind a preferences form. They store options through settings.SetValue_settings
' and My.Settings, test agenda connections, run database checks and repairs, install document
' models and rewrite keywords across patients. Several handlers build folder and file paths from
' the decoded My.Settings.CheminAcces by dropping its last four characters and appending a suffix.
' The database handlers share the connexion flag, BddVerif.log and txtBoxLog, where each new
' report is placed above the older text. On load, frmPreference_Load calls preference_Load, which
' calls diagnosisBdd and then overrides part of what it set. FormClosed copies the remaining
' controls into My.Settings and calls Save.
Imports Google.Apis.Calendar.v3.Data
Imports System.IO


Partial Public Class frmPreference
    Inherits System.Windows.Forms.Form

    '################  Google Calendar Account ##################################################

    Private Sub BtnSaveGoogleAcount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSaveGoogleAcount.Click
        'Sauvegarde du nom du calendrier 
        settings.SetValue_settings("GoogleCalname", CType(Me.ComboBoxGooglelistCal.SelectedItem, String), "Nom du calendrier")
        'Test de connexion et rapatriement des evenements Google
        If CalGoogle.GetEvents(30) Then
            ' This branch runs only when GetEvents(30) returns True; the message then shows
            ' caleventsDistant.Count as read right after that call.
            MsgBox("La connexion à votre calendrier Google a réussi !" & vbNewLine & "VelriNix a trouvé au moins " & caleventsDistant.Count & " évènements.", MsgBoxStyle.Information, "Calendrier Google")
        Else
            MsgBox("La connexion à votre calendrier Google a échoué." & vbNewLine & "Vérifiez vos paramètres et n'oubliez pas d'autoriser VelriNix à se connecter à votre calendrier.", MsgBoxStyle.Exclamation, "Calendrier Google")
        End If

    End Sub

    '################  Dokiliko ##################################################

    Private Sub chkBoxclicRDV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBoxDokilico.CheckedChanged
        'interop agenda 
        If chkBoxDokilico.Checked Then

            'filtrage pour n'avoir qu'une seule activée
            chkBoxOutlook.Checked = False
            ' Enabling this sync unchecks the other two agenda checkboxes and clears their
            ' settings, so at most one of the three sync flags is left True by this handler.
            My.Settings.SyncOutlook = False
            ChkBoxGCal.Checked = False
            My.Settings.SyncGCal = False

            ' The credential fields and the save/test button are usable only while this sync is
            ' checked. The Else branch disables them again.
            TextBoxDoctorID.Enabled = True
            TextBoxPracticeID.Enabled = True
            TextBoxLogin.Enabled = True
            TextBoxPassword.Enabled = True
            ButtonSaveDokiliko.Enabled = True

            My.Settings.SyncDokiliko = True

        Else 'if not checked
            TextBoxDoctorID.Enabled = False
            TextBoxPracticeID.Enabled = False
            TextBoxLogin.Enabled = False
            TextBoxPassword.Enabled = False
            ButtonSaveDokiliko.Enabled = False

            My.Settings.SyncDokiliko = False

        End If

    End Sub
    'Dokiliko test acces button
    Private Sub ButtonTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSaveDokiliko.Click
        'enregistrement des modif faitent 
        settings.SetValue_settings("dokiliko_doctorID", Me.TextBoxDoctorID.Text, "doctorID")
        ' All four values are written before the connection test below, so the test runs after the
        ' entered values are stored, whether or not it succeeds.
        settings.SetValue_settings("dokiliko_PracticeID", Me.TextBoxPracticeID.Text, "PracticeID")
        settings.SetValue_settings("dokiliko_login", Me.TextBoxLogin.Text, "Login")
        settings.SetValue_settings("dokiliko_password", Me.TextBoxPassword.Text, "Mot de passe")
        'Test acces dokiliko
        If CalDokiliko.geteventClicRDV(1) Then
            ' geteventClicRDV(1) returning True is the only success signal here. Any False result
            ' gets the same failure message.
            MsgBox("La connexion avec votre agenda Dokiliko & réussi !!", MsgBoxStyle.Information, "Synchronisation Dokiliko")
        Else 'impossible de se connecter
            MsgBox("La connexion avec votre agenda Dokilko a échoué :(", MsgBoxStyle.Exclamation, "Synchronisation Dokiliko")
        End If
    End Sub

    '################SYNCHRONISATION DOKILIKO ##################################################

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Code: 
        ' Click on linked label event.
        Try

            ' Navigate to a URL.
            System.Diagnostics.Process.Start("https://www.google.com/accounts/NewAccount?service=cl&passive=true&nui=1&continue=http%3A%2F%2Fwww.google.com%2Fcalendar%2Frender&followup=http%3A%2F%2Fwww.google.com%2Fcalendar%2Frender")

        Catch ex As Exception
            ' Code: 
            ' Something went wrong. Display 
            ' a friendly message to the user.  
            MessageBox.Show("Unable to open link that was clicked.")
        End Try

    End Sub


    '#############################  DATABASE ###########################################

    Private Sub BtnBdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBdd.Click
        Dim dir As String = enigma.Decoding(My.Settings.CheminAcces)
        ' This keeps everything up to and including the last separator, so the folder is opened
        ' rather than the file. With no separator, InStrRev returns 0, dir becomes empty, and the
        ' Catch absorbs the failed start.
        dir = Mid(dir, 1, InStrRev(dir, IO.Path.DirectorySeparatorChar))
        ' Process.Start on a folder path lets the shell open it in the file explorer. Any failure
        ' is silently ignored.
        Try
            System.Diagnostics.Process.Start(dir)
        Catch ex As Exception

        End Try
    End Sub

    '#############################  HELP SYSTEME ###########################################

    Private Sub BtnHelpAgenda_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each help handler opens the same help file at a keyword index entry, and differs from
        ' the others only in the keyword passed.
        Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "configuration agenda")
    End Sub

    Private Sub BtnHelpSynchro_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "Agenda")
    End Sub
    'Hep agenda money
    Private Sub BtnHelpMoney_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "Export Money")
    End Sub

    Private Sub BtnHelpSMS_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "SMS")
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "Sécurité")
    End Sub


    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "securité")
    End Sub

    '################# FONCTIONS GESTION DES DOCUMENTS ######################################
    Private Function OpenModelDoc(ByVal setting As String) As Boolean
        ' The dialog is preset with a filename pattern, a Word filter and a title built from the
        ' setting name before it is shown.
        OpenFileAccess.FileName = "*.doc; *.docx"
        OpenFileAccess.Filter = "Document Word (*.docx)|*.docx"
        OpenFileAccess.Title = "Sélectionnez votre modèle de " & setting
        If OpenFileAccess.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim filename As String = OpenFileAccess.FileName
            ' On OK, the chosen path and setting name go to settings.SetDocumentModel. Its Boolean
            ' result selects message 92 (failure) or message 93 (success).
            If Not settings.SetDocumentModel(OpenFileAccess.FileName, setting) Then
                langue.message(92, MsgBoxStyle.Exclamation)
            Else
                langue.message(93, MsgBoxStyle.Information)
            End If
        End If
        Return False
    End Function

    Private Sub SaveModele(ByVal type As String)
        ' A thin wrapper, so the model buttons below pass only a type name such as "facture" or
        ' "remise" to settings.CopyExistingModels.
        settings.CopyExistingModels(type)
    End Sub

    Public Function getUser(requete As String) As String
        ' Issues a request to the given address with the current user's default credentials and
        ' returns the whole response body as one string.
        Dim myHttpWebRequest As Net.HttpWebRequest = Net.WebRequest.Create(requete)
        myHttpWebRequest.Credentials = System.Net.CredentialCache.DefaultCredentials

        ' When noproxy is set, the request bypasses any configured proxy. Otherwise the default
        ' proxy handling applies.
        If My.Settings.noproxy Then
            myHttpWebRequest.Proxy = Nothing
        End If
        Try
            Dim myHttpWebResponse As Net.HttpWebResponse = myHttpWebRequest.GetResponse()
            Dim webStream As IO.Stream = myHttpWebResponse.GetResponseStream()
            Dim reader As New StreamReader(webStream)
            Dim line As String
            line = reader.ReadToEnd
            myHttpWebResponse.Close()
            Return line
        Catch ex As Exception
            ' Any exception during the request or the read is turned into an empty string, so
            ' callers cannot tell a failure from an empty reply.
            Return ""
        End Try
    End Function

    Private Sub BtnGetUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnGetUser.Click
        ' The same query is sent twice, with scoring=0 and with scoring=1. The results go to
        ' ListBox1 and ListBox2 respectively.
        Dim retour0 As String = getUser(link_getUser & ftp_file & "&scoring=0")
        Dim retour1 As String = getUser(link_getUser & ftp_file & "&scoring=1")
        Me.ListBox1.Items.Clear()
        Me.ListBox2.Items.Clear()
        ' Replies are split on "|": "a|b" gives two items. An empty reply still gives one empty
        ' item, because splitting "" yields a one-element array.
        Dim t() As String = retour0.Split("|")
        For Each item In t
            Me.ListBox1.Items.Add(item.ToString)
        Next
        t = retour1.Split("|")
        For Each item In t
            Me.ListBox2.Items.Add(item.ToString)
        Next
    End Sub

    'Protection de la case a cocher 
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        'stopper si pratique abonner
        If ftp_file <> "" And CheckBox2.Checked = True Then
            'ouverture case
            settings.SetValue_settings("dgv_pratiques", "True", "")
        Else
            'fermeture case
            settings.SetValue_settings("dgv_pratiques", "False", "")
            'case a ticker 
            CheckBox2.Checked = False
        End If
    End Sub

    '################ OUTILS D'ADMINISTRATION & MAINTENANCE ##################################

    'Permet d'afficher le journal des modifications du dernier controle 
    Public Sub log_maintenance(ByVal t As Integer)
        ' Header of the new report entry, built from the current date and time down to
        ' milliseconds.
        Dim log As String = " Vérification le [" & Date.Now.Date & " - " & DateTime.Now.Hour.ToString & ":" & DateTime.Now.Minute.ToString & ":" & DateTime.Now.Second.ToString & "'' " & DateTime.Now.Millisecond.ToString & "ms] "
        Dim logerrorDB As String = ""
        ' The code comes from BddVerif.CheckBDD. Any value other than 0, 4, 5, 6, 7 or 8 leaves
        ' the message empty and leaves the label color, button and connexion flag as they were.
        Select Case t
            Case 0
                logerrorDB = "La structure de la base est intacte." & vbNewLine
                LblBddFile1.ForeColor = Color.Green
                ' Only a healthy result (0) shrinks GroupBox1 back to height 227, undoing the 337
                ' set by diagnosisBdd.
                GroupBox1.SetBounds(GroupBox1.Location.X, GroupBox1.Location.Y, GroupBox1.Width, 227)
                Me.BtnBdd.Enabled = True
                connexion = True
            Case 5 ' base is empty
                logerrorDB = "Erreur dans la structure de votre base de données" & vbNewLine
                ClassVelriNix.log(BddVerif.log)
                ' Cases 5 and 6 write their advice straight into txtBoxLog. Because the final step
                ' prefixes the header to the existing text, this advice ends up just below the new
                ' entry, not inside it.
                txtBoxLog.Text += "Fermez VelriNix puis rouvrez votre base de données pour lancer la réparation." & vbNewLine
                ' Only case 5 also sends BddVerif.log to the program log and saves My.Settings.
                My.Settings.Save()
                LblBddFile1.ForeColor = Color.Orange
                Me.BtnBdd.Enabled = True
                connexion = False
            Case 6 'connexion failed erreur de mot de passe
                logerrorDB = "Mot de passe invalide" & vbNewLine
                txtBoxLog.Text += "Conseil : Peut-etre avez vous utilisez velrinix (ancienne version)." & vbNewLine
                txtBoxLog.Text += "Conseil : Respectez bien la casse." & vbNewLine
                LblBddFile1.ForeColor = Color.Orange
                Me.BtnBdd.Enabled = True
                connexion = False
            Case 7 'error_dans la creation de la chaine de connexion
                logerrorDB = "Erreur dans la création de la chaine de connexion." & vbNewLine
                logerrorDB += "Conseil : Déplacez votre fichier dans un autre répertoire et essayez à nouveau." & vbNewLine
                LblBddFile1.ForeColor = Color.Red
                ' Codes 4, 7 and 8 disable the folder button and color the label red. Codes 5 and
                ' 6 keep the button enabled and use orange.
                Me.BtnBdd.Enabled = False
                connexion = False
            Case 8 'adtsdelete.admin delete 
                logerrorDB = "Une erreur inconnue à empêcher VelriNix d'accéder à votre fichier." & vbNewLine
                logerrorDB += "Conseil : utilisez votre sayvegarde." & vbNewLine
                LblBddFile1.ForeColor = Color.Red
                Me.BtnBdd.Enabled = False
                connexion = False
            Case 4
                logerrorDB = "Le fichier n'existe pas ou n'est pas accessible" & vbNewLine
                logerrorDB += "Indice : Le fichier a été supprimé par une autre application" & vbNewLine
                logerrorDB += "Conseil : Vérifiez qu'aucune autre application ne tente d'ouvrir votre base de données" & vbNewLine
                LblBddFile1.ForeColor = Color.Red
                Me.BtnBdd.Enabled = False
                connexion = False
        End Select
        ' The version-8 status line is placed in front of the code-specific message for every
        ' code, including unlisted ones.
        If Not BddVerif.version8 Then
            logerrorDB = "/!\ La base n'est pas à jour de la version 8." & vbNewLine & logerrorDB
        Else
            logerrorDB = "La base est à jour de la version 8" & vbNewLine & logerrorDB
        End If

        ' Newest report first: header, messages and an end marker, then everything txtBoxLog held
        ' before.
        Dim resultat As String = log & vbNewLine & logerrorDB & "== Fin de la vérification ==" & vbNewLine & vbNewLine & txtBoxLog.Text
        txtBoxLog.Text = resultat
    End Sub

    'Analyse de la connexion avec la database 
    Public Sub diagnosisBdd(ByVal repair As Boolean)
        ' Puts the panel into a neutral "not connected" state: connexion False, both group boxes
        ' hidden and the folder button disabled. GroupBox1 is enlarged to 337.
        connexion = False
        GroupBox2.Visible = False
        GroupBox1.Visible = False
        Me.BtnBdd.Enabled = False
        GroupBox1.Text = "Diagnostic de la base de données"
        GroupBox1.SetBounds(GroupBox1.Location.X, GroupBox1.Location.Y, GroupBox1.Width, 337)
        Dim nomCourt As String = ""
        Try
            nomCourt = enigma.Decoding(My.Settings.CheminAcces)
            ' InStrRev gives the 1-based position of the last "\", which as a 0-based Substring
            ' index is the character just after it. For "C:\x\patients.abc" the position is 5, so
            ' Substring(5, 12) gives "patients.abc". The next line drops four characters and
            ' leaves "patients".
            nomCourt = nomCourt.Substring(InStrRev(nomCourt, "\"), nomCourt.Length - InStrRev(nomCourt, "\"))
            nomCourt = nomCourt.Substring(0, nomCourt.Length - 4)
        Catch ex As Exception
            ' Any failure in decoding or cutting, such as a name shorter than four characters,
            ' shows "NC" in place of the name.
            nomCourt = "NC"
        End Try

        LblBddFile1.Text = "Database : " & nomCourt
        GroupBox1.Visible = True
    End Sub

    ' Bouton BDD Check
    Private Sub Button5_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim reply As MsgBoxResult
        reply = MsgBox(langue.label(567), MsgBoxStyle.OkCancel, "VelriNix")
        If reply = MsgBoxResult.Ok Then
            Cursor.Current = Cursors.WaitCursor
            Me.ProgressBar_BddVerif.Visible = True
            Me.Label_BddVerif.Visible = True
            Me.Label_BddVerif.Text = "Début de l'analyse de votre base de données."
            ' scan intégrité
            BddVerif.log = ""
            txtBoxLog.Text = ""
            Dim result As Integer = BddVerif.CheckBDD(True)
            txtBoxLog.Text = "Journal des modifications : " & vbNewLine
            txtBoxLog.Text += BddVerif.log & vbNewLine
            ' These UI updates and connexion = True happen whatever CheckBDD returned. Only the
            ' choice of message below depends on the result.
            LblBddFile1.ForeColor = Color.Orange
            GroupBox1.SetBounds(GroupBox1.Location.X, GroupBox1.Location.Y, GroupBox1.Width, 227)
            Me.BtnBdd.Enabled = True
            connexion = True
            If result = 0 Then
                ' SQL.Maintenance runs only after a zero result from the check. On failure,
                ' SQL.log is appended to the journal.
                If SQL.Maintenance() Then
                    MsgBox(langue.label(568), MsgBoxStyle.Information, "VelriNix")
                Else
                    MsgBox(langue.label(569), MsgBoxStyle.Exclamation, "VelriNix")
                    txtBoxLog.Text += SQL.log & vbNewLine
                End If
            Else
                MsgBox(langue.label(570), MsgBoxStyle.Critical, "VelriNix")
            End If
            Cursor.Current = Cursors.Default
            Me.ProgressBar_BddVerif.Visible = False
            ' The status label stays visible after the run, now showing the completion text, while
            ' the progress bar is hidden.
            Me.Label_BddVerif.Visible = True
            Me.Label_BddVerif.Text = "L'analyse de votre base de données est terminée."
        End If

    End Sub


    '################ Save setting V8  ###############################################################

    'Enregistrement des informations de facturation 
    Private Sub btn_saveinformations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_saveinformations.Click
        ' The eight cabinet fields are passed positionally, so their order must match the
        ' parameters of settings.SetCabinet.
        settings.SetCabinet(txtcabinet_nom.Text, txtcabinet_titre.Text, txtcabinet_adresse.Text, txtcabinet_tel.Text, txtcabinet_email.Text, txtcabinet_adeli.Text, txtcabinet_siren.Text, txtcabinet_site.Text)
        MsgBox("Vos informations de facturation ont été enregistrées.", MsgBoxStyle.Information, "Mise à jour de vos paramètres")
    End Sub

    Private Sub BtnFacturation_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFacturation.Click
        ' Name, phone and SIREN must all be non-empty before the invoice model is copied. If any
        ' one is blank, only the warning is shown.
        If (txtcabinet_nom.Text = "" Or txtcabinet_tel.Text = "" Or txtcabinet_siren.Text = "") Then
            MsgBox("Vous devez remplir les informations concernant le cabinet pour pouvoir établir des factures valides", MsgBoxStyle.Exclamation, "Assistance")
        Else
            SaveModele("facture")
        End If
    End Sub

    Private Sub BtnDossier_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDossier.Click
        ' One click copies four document models in a fixed order: dossier, attestation, relance,
        ' consentement.
        SaveModele("dossier")
        SaveModele("attestation")
        SaveModele("relance")
        SaveModele("consentement")
    End Sub


    'Preferences/Options
    Private Sub Btn_savesettingsGlobaux_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_savesettingsGlobaux.Click

        ' Checkbox states are passed as Boolean values, with an empty description.
        settings.SetValue_settings("dgv_age", chk_age.Checked, "")
        settings.SetValue_settings("dgv_zip", chk_zip.Checked, "")
        settings.SetValue_settings("dgv_correspondant", chk_correspondant.Checked, "")
        settings.SetValue_settings("dgv_origine", chk_origine.Checked, "")
        settings.SetValue_settings("dgv_diagnostic", chk_diagnostic.Checked, "")
        settings.SetValue_settings("dgv_approche", chk_approche.Checked, "")
        settings.SetValue_settings("dgv_correspondant", chk_correspondant.Checked, "")

        settings.SetValue_settings("dgv_masktel", chk_masktel.Checked, "")
        ' MaskTel is updated in memory as well as in settings, so the masking choice takes effect
        ' without reloading.
        MaskTel = chk_masktel.Checked

        settings.SetValue_settings("dgv_lastconsult", chk_last.Checked, "")
        settings.SetValue_settings("dgv_firstconsult", chk_first.Checked, "")
        settings.SetValue_settings("dgv_dsm", chk_dsm.Checked, "")
        settings.SetValue_settings("dgv_docpourlepatient", chk_docpatient.Checked, "")
        settings.SetValue_settings("dgv_pratiques", chk_pratiques.Checked, "")
        settings.SetValue_settings("v8_devise", Me.txtbox_devise.Text, "")
        settings.SetValue_settings("liberal", chk_liberal.Checked, "")

        settings.SetValue_settings("readremise", chk_readLastRemise.Checked, "")

        settings.SetValue_settings("display_alert_fa", CheckBox_alertFA.Checked, "")

        Dim max_fileactive As Integer = CastInteger(TextBox_MaxFA.Text)
        ' A result of 0 from CastInteger is replaced by the default of 70 before saving.
        If max_fileactive = 0 Then max_fileactive = 70

        settings.SetValue_settings("max_fileactive", max_fileactive, "")

        ' Everything above is already saved when this block runs. An exception here shows its
        ' message and skips only the confirmation.
        Try
            If chk_docpatient.Checked = True Then
                Dim path As String = enigma.Decoding(My.Settings.CheminAcces)
                Dim copyperformed As Boolean = False
                ' Folder = decoded path minus its last four characters plus
                ' settings.pathDocPatient. For "C:\x\patients.abc" the base becomes
                ' "C:\x\patients" and the suffix is appended to it.
                path = path.Substring(0, path.Length - 4) & settings.pathDocPatient
                If Not Directory.Exists(path) Then
                    Directory.CreateDirectory(path)
                End If
                For Each filestr In settings.filePatients
                    ' A file is copied from the application folder only when it is missing, and
                    ' overwrite is False, so documents already in the folder are left untouched.
                    If Not My.Computer.FileSystem.FileExists(path & filestr) Then
                        My.Computer.FileSystem.CopyFile(Application.StartupPath & "\" & filestr, path & filestr, False)
                        copyperformed = True
                    End If
                Next
                If copyperformed Then
                    ' The offer to open the folder appears only if at least one file was actually
                    ' copied during this save.
                    If MsgBox("Les documents fournis ont été installés. Souhaitez vous ouvrir le dossier ?", MsgBoxStyle.YesNo, "Documents pour les patients") = MsgBoxResult.Yes Then
                        Process.Start(path)
                    End If
                End If
            End If

            MsgBox("Vos préférences d'utilisation et d'affichage ont été enregistrées.", MsgBoxStyle.Information, "Mise à jour de vos paramètres")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Erreur")
        End Try

    End Sub

    Private Sub Label25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label25.Click
        Dim path As String = enigma.Decoding(My.Settings.CheminAcces)
        ' Same folder derivation as the save handler. The folder exists only after the
        ' patient-document box was checked and saved there.
        path = path.Substring(0, path.Length - 4) & settings.pathDocPatient
        If Directory.Exists(path) Then
            Process.Start(path)
        Else
            MsgBox("Le dossier n'existe pas, vous devez d'abord cocher la case puis enregistrer les changements.", MsgBoxStyle.Information, "Installation des documents pour les patients")
        End If
    End Sub


    ' ################### Maintenance #######################################################

    Private Sub OuvrirLeDossierDeSauvegardeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OuvrirLeDossierDeSauvegardeToolStripMenuItem.Click
        Dim path As String = My.Settings.LastFolderBackup
        ' The + 1 keeps the trailing separator. With no separator, LastIndexOf returns -1, the
        ' path becomes empty, DirectoryExists fails and nothing opens.
        path = path.Substring(0, path.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)

        If My.Computer.FileSystem.DirectoryExists(path) Then
            Process.Start(path)
        End If
    End Sub

    Private Sub RéinitialiserLaDateDeLaDernièreSauvegardeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RéinitialiserLaDateDeLaDernièreSauvegardeToolStripMenuItem.Click
        ' The last-backup date is set to 15 days before now, and the label is refreshed with text
        ' 517 followed by that date.
        My.Settings.LastDateBackup = Date.Now.AddDays(-15)
        Me.Label15.Text = langue.label(517) & My.Settings.LastDateBackup
    End Sub

    Private Sub chk_pratiques_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_pratiques.CheckedChanged

    End Sub

    Private Sub Btn_CheckBDD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CheckBDD.Click
        Me.Cursor = Cursors.WaitCursor
        ' A non-repairing check; its status code is passed to log_maintenance, which sets the
        ' colors and adds the report.
        Dim t As Integer = BddVerif.CheckBDD(False)
        log_maintenance(t)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub preference_Load()
        Cursor.Current = Cursors.WaitCursor
        ' displaylabel is called before the database section is set up.
        displaylabel()
        ' test de la base de données
        BddVerif.log = ""
        ' diagnosisBdd hides both group boxes and marks the connection down. The lines after it
        ' re-show GroupBox2, paint the label green, restore height 227 and set connexion True
        ' without running CheckBDD.
        diagnosisBdd(False)
        GroupBox2.Visible = True
        LblBddFile1.ForeColor = Color.Green
        GroupBox1.SetBounds(GroupBox1.Location.X, GroupBox1.Location.Y, GroupBox1.Width, 227)
        Me.BtnBdd.Enabled = True
        connexion = True

        Me.ProgressBar_BddVerif.Visible = False
        Me.Label_BddVerif.Visible = False
        Me.Label_BddVerif.Text = ""

        'Mot de passe mis en mémoire ou non 
        If My.Settings.passwordremember = True Then
            ' The two checkboxes mirror their stored Boolean settings, and FormClosed writes them
            ' back.
            chkLogin.Checked = True
        Else
            chkLogin.Checked = False
        End If
        ' gestion des alertes en session
        If My.Settings.alert = True Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        Me.TextBox1.Font = My.Settings.CurrentFont
        ' The font description is appended to the label's current text, not assigned in place of
        ' it.
        Me.policeLabel.Text += My.Settings.CurrentFont.ToString  ' stoocké le type comme param exterieur
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Private Sub frmPreference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The three video buttons are shown only when AccessYoutube is True. This runs before the
        ' rest of the load logic.
        BtnUT_documents.Visible = AccessYoutube
        BtnUT_DSM5.Visible = AccessYoutube
        BtnUT_echelle.Visible = AccessYoutube
        preference_Load()
    End Sub

    Private Sub chk_remise_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_remise.CheckedChanged
        If chk_remise.Checked = True Then
            ' When export is switched on, the install button is enabled only if the remise model
            ' file is not yet present. Unchecking leaves the button as it was.
            Btn_remise.Enabled = Not isModeleRemiseInstalled()
            My.Settings.ExportationRemise = True
        Else
            My.Settings.ExportationRemise = False
        End If

    End Sub

    Private Sub Btn_remise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_remise.Click
        Dim temp As String = enigma.Decoding(My.Settings.CheminAcces)
        ' The model is copied first, so the existence check below can find the file it just
        ' installed.
        SaveModele("remise")
        temp = temp.Substring(0, temp.Length - 4)
        ' Model path: base name (decoded path minus four characters) +
        ' "_dossiers\_documents\remise.doc".
        Dim path_model As String = temp & "_dossiers\_documents\" & "remise.doc"
        temp = temp.Substring(0, temp.Length - 4)
        Console.WriteLine(path_model)
        ' If the file is still missing after the copy, the handler returns without opening
        ' anything.
        If Not My.Computer.FileSystem.FileExists(path_model) Then ' le fichier n'existe pas
            Return
        End If
        Process.Start(path_model)

    End Sub

    Function isModeleRemiseInstalled() As Boolean

        Dim temp As String = enigma.Decoding(My.Settings.CheminAcces)


        ' For "C:\x\patients.abc" this yields "C:\x\patients_dossiers\_documents\remise.doc". The
        ' same derivation is used in Btn_remise_Click.
        temp = temp.Substring(0, temp.Length - 4)
        Dim path_model As String = temp & "_dossiers\_documents\" & "remise.doc"


        Return My.Computer.FileSystem.FileExists(path_model)
    End Function

    Private Sub frmPreference_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


        ' All control values are copied into My.Settings before the single Save call, so none of
        ' them is persisted until that call.
        My.Settings.MakeManualBackup = CheckBox3.Checked
        My.Settings.DaysInterBackup = CLng(MaskedTextBox1.Text)
        My.Settings.passwordremember = chkLogin.Checked
        If CheckBox1.Checked = True Then My.Settings.alert = True Else My.Settings.alert = False 'alerte patient session
        ' frmMain.displaylabel runs after the alert setting is updated but before Save.
        ' frmMain.StripStatus runs last, after Save.
        frmMain.displaylabel()
        If chkSynchro.Checked = True Then My.Settings.synchroOutlook = True Else My.Settings.synchroOutlook = False
        My.Settings.appelmasque = txtBoxPref1.Text
        My.Settings.SyncMatch = chkBoxMatch.Checked
        'exportation money
        If chk_qif.Checked = True Then My.Settings.ExportationQIF = True Else My.Settings.ExportationQIF = False
        My.Settings.Save() 'save les modifications faites sur le panel global
        'maj commande principal
        frmMain.StripStatus()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FontDialog1.ShowColor = True
        FontDialog1.Font = Me.TextBox1.Font
        FontDialog1.Color = Me.TextBox1.ForeColor
        Try
            ' Any result other than Cancel applies the chosen font and color to TextBox1. Only the
            ' font is stored in CurrentFont.
            If FontDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
                Me.TextBox1.Font = FontDialog1.Font
                Me.TextBox1.ForeColor = FontDialog1.Color
                My.Settings.CurrentFont = FontDialog1.Font
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub
    '#######Traitement de la gestion des mots clefs
    Private Sub Button_Fill_DGV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Fill_DGV.Click
        ' Both flags are reset before the statistics load, with the error display enabled.
        Erreur_GestionMotCles = False
        Display_Erreur_GestionMotCles = True
        LoadKeyWordStat()

    End Sub

    Private Sub Button_Update_Keywords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Update_Keywords.Click
        Erreur_GestionMotCles = False
        Display_Erreur_GestionMotCles = True
        ' The flags are read after this call, so whatever values the replacement leaves in them
        ' decide whether a message appears and which one.
        V3Note_replaceInAllpatient(Text_expression.Text, Text_replace.Text)
        If Display_Erreur_GestionMotCles Then
            If Erreur_GestionMotCles Then
                MsgBox("Une erreur est survenue, consultez le journal des erreurs.", MsgBoxStyle.Exclamation, "Gestion des Mots Clefs")
            Else
                MsgBox("La mise à jour s'est correctement déroulée.", MsgBoxStyle.Information, "Gestion des Mots Clefs")
            End If
        End If

    End Sub
End Class
