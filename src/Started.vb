''' <summary>
''' A setup wizard for creating a new .vcb working file, walked through in steps: licence, file
''' location, password, display options, optional billing details, then a final screen. The hidden
''' Label_panel holds the current step number as text. Each button handler writes that number, and
''' Label_panel_TextChanged reacts by showing the matching panel and header texts. The steps share
''' state through My.Settings.Acces and My.Settings.CheminAcces. Load clears both, CopieVCB fills
''' them, and CreatePassword and Btn_next3 read or replace them, so the steps only work in the order
''' the buttons enforce. Every abort path disposes the form rather than closing it.
''' </summary>
Public Class Started

    Dim cle As String = ClassVelriNix.CleCryptage

    Private Sub Started_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'init affichage
        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = False
        Panel5.Visible = False

        TextBox1.Text = "1) Pour plus d’information, consultez l’aide du logiciel" & vbCrLf &
            "2) Vous pouvez modifier vos options à partir du menu Fichier > Options" & vbCrLf &
            "3)Pour commencer à travailler : cliquez sur Fichier > Ouvrir "

        'n'utilise pas la fonction CloseBDD(vrai) par que VCB_IsOpen est faut
        If IsNothing(Consultations) Then
            ' When Consultations is Nothing the form disposes itself before the two access
            ' settings below are cleared, so whatever they held stays untouched.
            MsgBox("Vous devez d'abord fermer votre fichier actuel avant d'en créer un nouveau !", vbExclamation + vbOKOnly, "Information")
            Me.Dispose()
            Exit Sub
        End If

        'vide les paramètres d'acces à la base de données
        My.Settings.Acces = ""
        My.Settings.CheminAcces = ""

        ' Example: "c:\VelriNix\VelriNix.exe" gives "c:\VelriNix", so the licence is read from
        ' "c:\VelriNix\licence.txt".
        Dim cheminInstallVelriNix As String = System.Environment.GetCommandLineArgs(0)
        'cheminInstallVelriNix rempli : "c:\VelriNix"
        cheminInstallVelriNix = IO.Path.GetDirectoryName(cheminInstallVelriNix)
        Dim DPI_LICENCE As String = IO.Path.Combine(cheminInstallVelriNix, "licence.txt")

        Panel1_CGU.Dock = DockStyle.Fill 'agrandi le panel1 pour qu'il remplisse tout l'espace
        ' Label_panel is kept hidden because it only stores the step number; the CGU panel fills
        ' the form until the licence is accepted.
        Label_panel.Visible = False

        If My.Computer.FileSystem.FileExists(DPI_LICENCE) Then
            ' The whole licence file is shown as-is. If it is missing, the wizard cannot start and
            ' the form is disposed.
            TextBox_licenceEULA.Text = System.IO.File.ReadAllText(DPI_LICENCE)
        Else
            MsgBox("Veuillez réinstallez le logiciel. Contrat de licence EULA manquant !", vbCritical, "Contrat absent")
            Me.Dispose()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Routes steps: each value from "1" to "5" shows one panel docked to fill the form and sets
    ''' both header labels. TextChanged only fires when the text actually changes, so writing the
    ''' current step again does nothing. Any other value falls to the empty Case Else, leaving the
    ''' display as it is.
    ''' </summary>
    Private Sub Label_panel_TextChanged(sender As Object, e As System.EventArgs) Handles Label_panel.TextChanged

        'etape 1 accepter EULA
        'etape 2 choix fichier
        'etape 3 choix mot de passe
        'etape 4 configuration généraliste


        Select Case Label_panel.Text
            Case "1"
                ' Step 1 only hides the CGU panel, because panels 2 to 5 are still hidden from
                ' Load and Btn_Accepte is the only way to reach this step.
                Panel1_CGU.Visible = False
                Panel1.Visible = True
                Panel1.Dock = DockStyle.Fill
                Label_ligne1_gras.Text = "Choisissez l'emplacement de votre environnement de travail"
                Label_ligne2.Text = "L'emplacement contiendra votre fichier ainsi que tous les documents rattachés"

            Case "2"
                Panel1.Visible = False
                Panel1_CGU.Visible = False
                Panel2.Visible = True
                Panel3.Visible = False
                Panel4.Visible = False
                Panel5.Visible = False

                Panel2.Dock = DockStyle.Fill
                Label_ligne1_gras.Text = "Mot de Passe"
                Label_ligne2.Text = "Choisissez un mot de passe pour protéger vos données"
                TextBox4.Text = "-Le mot de passe protège le dossier clinique et administratif de chaque patient ainsi que vos données comptables. Ce mot de passe n’est connu que pas vous : ne le perdez pas, ne l’oubliez pas !" & vbCrLf &
                    "- Il n’existe aucun moyen de retrouver un mot de passe perdu " & vbCrLf &
                    "- Un mot de passe inférieur à 6 caractères peut être assez facilement récupéré par une personne mal intentionnée. Préférez un mot de passe mélangeant chiffres, lettres et caractères spéciaux." & vbCrLf &
                    "- Vous pourrez modifier votre mot de passe par la suite, mais seulement si vous vous souvenez de celui-ci ! "

            Case "3"
                Panel1.Visible = False
                Panel1_CGU.Visible = False
                Panel2.Visible = False
                Panel3.Visible = True
                Panel4.Visible = False
                Panel5.Visible = False

                Panel3.Dock = DockStyle.Fill
                Label_ligne1_gras.Text = "Configuration de votre espace de travail"
                Label_ligne2.Text = "Choisissez les options qui vous conviennent (modifiables)"

            Case "4"

                Panel1.Visible = False
                Panel1_CGU.Visible = False
                Panel2.Visible = False
                Panel3.Visible = False
                Panel4.Visible = True
                Panel5.Visible = False

                Panel4.Dock = DockStyle.Fill
                Label_ligne1_gras.Text = "Configuration du système de facturation"
                Label_ligne2.Text = "Ces informations seront utilisées pour éditer vos factures."

            Case "5"

                Panel1.Visible = False
                Panel1_CGU.Visible = False
                Panel2.Visible = False
                Panel3.Visible = False
                Panel4.Visible = False
                Panel5.Visible = True

                Panel5.Dock = DockStyle.Fill
                Label_ligne1_gras.Text = "Félicitation !"
                Label_ligne2.Text = "Votre fichier est désormais configuré."

            Case Else

        End Select

    End Sub

    Private Sub Btn_refuse_Click(sender As Object, e As EventArgs) Handles Btn_refuse.Click
        ' Refusing the licence ends the wizard with no file created; the settings cleared in Load
        ' stay empty.
        Me.Dispose()
    End Sub

    Private Sub Btn_Accepte_Click(sender As Object, e As EventArgs) Handles Btn_Accepte.Click

        Label_panel.Text = "1"

    End Sub

    Private Sub Btn_SaveFile_Click(sender As Object, e As EventArgs) Handles Btn_SaveFile.Click


        With Me.SaveFileDialog1
            .Title = "Choisir un emplacement pour enregistrer votre nouvelle base de données"
            .InitialDirectory = enigma.Decoding(My.Settings.CheminAcces)
            .Filter = "Fichier Velrinix (*.vcb)|*.vcb"
            .FilterIndex = 2
            .RestoreDirectory = True
            .FileName = ""
            ' The dialog's own prompt would only look at the chosen .vcb name, while myFileExist
            ' also rejects a matching .mdb, which is the name CopieVCB actually writes.
            .OverwritePrompt = False 'gere la verif manuelement avec myFileExist

        End With
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The chosen path is validated before anything is written, so a rejected name leaves
            ' no file behind and keeps the user on step 1.
            If Not ClassVelriNix.IsCryptageOK(SaveFileDialog1.FileName) Then
                MsgBox("Ce répertoire contient des caractères non valides, veuillez choisir un autre répertoire ou contacter le support.", vbOKOnly + vbCritical, "Nom du répertoire invalide")
                Exit Sub
            End If
            ' myFileExist shows its own message, so returning here needs no further feedback.
            If myFileExist(SaveFileDialog1.FileName) Then Exit Sub 'regarde si le fichier existe déjà

            ' Only a successful copy and database check move the wizard to the password step;
            ' otherwise the user stays on step 1 and the log holds the cause.
            If CopieVCB(SaveFileDialog1.FileName) Then
                Label_panel.Text = "2"
            Else
                MsgBox("Une erreur est survenue. Consultez le rapport d'erreur", vbCritical + vbOKOnly, "Erreur")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drops the last three characters and tests both extensions. Example: "D:\Cab\patients.vcb"
    ''' becomes "D:\Cab\patients.", and both "patients.vcb" and "patients.mdb" are checked. It
    ''' relies on the name ending in a three-character extension, which the .vcb filter in the save
    ''' dialog supplies.
    ''' </summary>
    Private Function myFileExist(file As String) As Boolean
        Dim extension As String = file.Substring(file.Length - 3, 3)
        file = file.Substring(0, file.Length - 3)
        If My.Computer.FileSystem.FileExists(file & "vcb") Or My.Computer.FileSystem.FileExists(file & "mdb") Then
            MsgBox("Un fichier du même nom existe déjà.", vbOKOnly + vbExclamation, "Information")
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Copies the template cab.vsc from the executable's folder to the chosen location, stores the
    ''' encoded default password and path in My.Settings, then runs BddVerif.CheckBDD(False). It
    ''' returns True only when the check returns 0; a missing template, a non-zero check code or any
    ''' exception is logged and gives False.
    ''' </summary>
    Private Function CopieVCB(FileDestination As String) As Boolean
        Dim DPI_CLASSE, DPI_mdpACCESS, fichierCrypte, fichierSource, extension As String
        DPI_CLASSE = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
        DPI_mdpACCESS = ";Persist Security Info=True;Jet OLEDB:Database Password="
        fichierCrypte = "cab.vsc"
        'On obtient le chemin de copie pour terminer par le nom du nouveau fichier
        extension = FileDestination.Substring(FileDestination.Length - 3, 3)
        FileDestination = FileDestination.Substring(0, FileDestination.Length - 3)
        ' Example: "D:\Cab\patients.vcb" becomes "D:\Cab\patients.mdb", so the working copy is
        ' written with the .mdb extension.
        FileDestination = FileDestination & "mdb"
        'cheminInstallVelriNix avec l'exe
        Dim cheminInstallVelriNix As String = System.Environment.GetCommandLineArgs(0)
        'cheminInstallVelriNix rempli : "c:\VelriNix\VelriNix.exe"
        cheminInstallVelriNix = IO.Path.GetDirectoryName(cheminInstallVelriNix)
        fichierSource = cheminInstallVelriNix & "\" & fichierCrypte
        Try
            If My.Computer.FileSystem.FileExists(fichierSource) Then
                ' Overwrite is allowed here because myFileExist has already turned away an
                ' existing file of either name.
                My.Computer.FileSystem.CopyFile(fichierSource, FileDestination, True)
                ' The settings are written and saved before the check runs, so the stored path and
                ' default password are in place whether CheckBDD then passes or fails.
                My.Settings.Acces = enigma.Encoding(enigma.defaultPass)
                My.Settings.CheminAcces = enigma.Encoding(FileDestination)
                My.Settings.Save()
                Dim erreur As Integer = BddVerif.CheckBDD(False)
                If erreur = 0 Then
                    Return True
                Else
                    ClassVelriNix.log("[STARTED] Erreur CHECKBDD : " & erreur.ToString)
                    Return False
                End If
            Else
                ClassVelriNix.log("[STARTED] Le fichier " & fichierSource & " n'existe pas.")
                Return False
            End If
        Catch ex As Exception
            ClassVelriNix.log("[STARTED] Erreur Copy : " & ex.Message)
            Return False
        End Try
    End Function

    Private Sub Btn_next2_Click(sender As Object, e As EventArgs) Handles Btn_next2.Click
        ' Only mdp1 goes through IsCryptageOK; mdp2 must equal it, so it cannot slip past the
        ' check.
        If Not ClassVelriNix.IsCryptageOK(mdp1.Text) Then
            ErrorProvider1.SetError(mdp1, "Ce mot de passe ne peut pas être utilisé ici.")
            Exit Sub
        End If
        If mdp1.Text <> mdp2.Text Then
            ErrorProvider1.SetError(mdp2, "Le mot de passe n'est pas identique au premier !")
        Else
            If CreatePassword(mdp1.Text) Then
                'mdp ok :
                Label_panel.Text = "3"
            Else
                MsgBox("Une erreur est survenue. Consultez le rapport d'erreur", vbCritical + vbOKOnly, "Erreur")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the .mdb through DAO with the default password and replaces it with mdp. The second
    ''' argument of OpenDatabase opens it exclusively, which an Access password change requires. The
    ''' path comes from the decoded CheminAcces with its last three characters forced to "mdb".
    ''' </summary>
    Private Function CreatePassword(mdp As String) As Boolean
        'On créer le mot de passe ici
        Dim DAOEngine As New DAO.DBEngine
        Dim MaBase As DAO.Database = Nothing
        Dim cheminfichier As String
        Try
            cheminfichier = enigma.Decoding(My.Settings.CheminAcces)
            cheminfichier = cheminfichier.Substring(0, cheminfichier.Length - 3) & "mdb"

            MaBase = DAOEngine.OpenDatabase(cheminfichier, True, False, "MS Access;PWD=" & enigma.defaultPass)
            MaBase.NewPassword(enigma.defaultPass, mdp)
            MaBase.Close()
            'mot de passe ok :
            My.Settings.Acces = enigma.Encoding(mdp)
            Return True
        Catch ex As Exception
            ClassVelriNix.log("Erreur création du mot de passe : " & ex.Message)
            ' The close attempt swallows its own error so that the original exception is the one
            ' that gets logged.
            If MaBase IsNot Nothing Then
                Try
                    MaBase.Close()
                Catch
                End Try
            End If
            Return False
        End Try
    End Function

    Private Sub mdp1_TextChanged(sender As Object, e As System.EventArgs) Handles mdp1.TextChanged
        ' Typing again clears the error icon set by Btn_next2, and the next handler does the same
        ' for mdp2.
        ErrorProvider1.SetError(mdp1, "")
    End Sub

    Private Sub mdp2_TextChanged(sender As Object, e As System.EventArgs) Handles mdp2.TextChanged
        ErrorProvider1.SetError(mdp2, "")
    End Sub

    Private Sub Btn_next3_Click(sender As Object, e As EventArgs) Handles Btn_next3.Click
        ' An empty connection string is taken as failure to reach the database, and the user stays
        ' on step 3 with nothing saved.
        SQL.STRING_CONNEXION = ClassVelriNix.GetStringConnexion()
        If Not SQL.STRING_CONNEXION = "" Then 'aucune telephone est saisit ici, donc verif de la chaine de connexion
            ' Each option is stored as the text "True" or "False" from the checkbox state.
            settings.SetValue_settings("dgv_age", chk_age.Checked.ToString)
            settings.SetValue_settings("dgv_zip", chk_zip.Checked.ToString)

            settings.SetValue_settings("dgv_correspondant", chk_correspondant.Checked.ToString)
            settings.SetValue_settings("dgv_origine", chk_origine.Checked.ToString)
            settings.SetValue_settings("dgv_diagnostic", chk_diagnostic.Checked.ToString)
            settings.SetValue_settings("dgv_approche", chk_approche.Checked.ToString)
            settings.SetValue_settings("dgv_correspondant", chk_correspondant.Checked.ToString)
            'maskTel
            settings.SetValue_settings("dgv_masktel", chk_masktel.Checked.ToString)
            ' The mask flag is also applied in memory, so it takes effect without reloading the
            ' settings.
            ClassVelriNix.MaskTel = chk_masktel.Checked

            settings.SetValue_settings("dgv_lastconsult", chk_last.Checked.ToString)
            settings.SetValue_settings("dgv_firstconsult", chk_first.Checked.ToString)

            settings.SetValue_settings("dgv_dsm", chk_dsm.Checked.ToString)
            settings.SetValue_settings("dgv_docpourlepatient", chk_docpatient.Checked.ToString)

            settings.SetValue_settings("dgv_pratiques", chk_pratiques.Checked.ToString)
            settings.SetValue_settings("v8_devise", txtbox_devise.Text)

            settings.SetValue_settings("liberal", chk_liberal.Checked.ToString)

            ' This call passes a third argument, the current date and time as text, unlike the
            ' other calls here.
            settings.SetValue_settings("referentielDiagnostic", "DSM5", Date.Now.ToString)

            Try
                If chk_docpatient.Checked Then
                    Dim cheminFichierDoc As String = enigma.Decoding(My.Settings.CheminAcces)
                    Dim isDocNouveau As Boolean = False
                    ' Removes the last four characters (".mdb") and appends
                    ' settings.pathDocPatient. Example: "D:\Cab\patients.mdb" becomes
                    ' "D:\Cab\patients" followed by pathDocPatient.
                    cheminFichierDoc = cheminFichierDoc.Substring(0, cheminFichierDoc.Length - 4) & settings.pathDocPatient
                    If Not System.IO.Directory.Exists(cheminFichierDoc) Then System.IO.Directory.CreateDirectory(cheminFichierDoc)

                    ' Copies each file listed in settings.filePatients from the startup folder,
                    ' but only those not already present, without overwriting. isDocNouveau
                    ' becomes True only if at least one file was copied, so the offer to open the
                    ' folder appears only then.
                    For Each Nom As String In settings.filePatients
                        If Not My.Computer.FileSystem.FileExists(cheminFichierDoc & Nom) Then
                            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\" & Nom, cheminFichierDoc & Nom, False)
                            isDocNouveau = True
                        End If
                    Next
                    If isDocNouveau Then
                        Select Case MsgBox("Les documents fournis ont été installés. Souhaitez vous ouvrir le dossier ?", vbYesNo, "Documents pour les patients")
                            Case vbYes
                                System.Diagnostics.Process.Start(cheminFichierDoc)
                        End Select
                    End If
                End If
                ' The billing step 4 is shown only for liberal practice; otherwise the wizard
                ' jumps to the final step 5.
                If chk_liberal.Checked Then Label_panel.Text = "4" Else Label_panel.Text = "5"

            Catch ex As Exception
                ' If document setup fails, the options saved above stay written and the wizard
                ' remains on step 3, so pressing the button again writes them again.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Erreur")
            End Try
        Else
            MsgBox("VelriNix ne peut pas se connecter à la base de données.", vbCritical, "Chaine de connexion")
        End If
    End Sub

    Private Sub Btn_precedent4_Click(sender As Object, e As EventArgs) Handles Btn_precedent4.Click

        Label_panel.Text = "3"

    End Sub

    Private Sub Btn_next4_Click(sender As Object, e As EventArgs) Handles Btn_next4.Click

        ' Name, phone and SIREN are required; the other cabinet fields may be left empty and are
        ' passed as typed.
        If txtcabinet_nom.Text = "" Or txtcabinet_tel.Text = "" Or txtcabinet_siren.Text = "" Then
            'attention si l'utilisateur utilise une autre methode de facturation
            MsgBox("Vous devez remplir les informations concernant le cabinet pour pouvoir établir des factures valides", vbExclamation + vbOKOnly, "Assistance")

        Else
            settings.SetCabinet(txtcabinet_nom.Text, txtcabinet_titre.Text, txtcabinet_adresse.Text, txtcabinet_tel.Text, txtcabinet_email.Text, txtcabinet_adeli.Text, txtcabinet_siren.Text, txtcabinet_site.Text)
            ' The cabinet details are stored first, then settings.CopyExistingModels is called
            ' with "facture", and only then does the wizard move to the final step.
            settings.CopyExistingModels("facture")
            Label_panel.Text = "5"

        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Ends the wizard from step 5. It calls fichier.CryptFile, switches the stored access path
        ' to the .vcb form, logs the new base name, refreshes the main window's open-file menu
        ' state, records the current time as LastDateBackup, and disposes the form, in that order.
        fichier.CryptFile()
        ClassVelriNix.ConvertCheminAcces_en_vcb()
        ClassVelriNix.log("[NEWBDD] Nouvelle base  " & ClassVelriNix.ExtractBasename_from_CheminAccess.ToString & " créée avec succès.")
        frmMain.Maj_Affichage_MenuOuvrirClean(False)
        My.Settings.LastDateBackup = Date.Now
        Me.Dispose()
    End Sub

    Private Sub Started_Closed(sender As Object, e As System.EventArgs) Handles MyBase.Closed
    End Sub

End Class
