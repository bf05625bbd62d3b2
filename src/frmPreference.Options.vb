' Fills the preference form's controls from language labels, the settings store and My.Settings,
' and handles the buttons and check boxes that write values back. displaylabel sets the captions
' and starting states that the handlers later read and change, so it has to run before the form is
' used. Changing the password takes two steps: gestionChangementMdP checks the boxes and calls
' P_ChangerMotDePasse to re-key the database. Only if that succeeds does the click handler store
' the new password and rebuild the connection string. The three sync check boxes keep each other
' exclusive through their CheckedChanged handlers.
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports Google

Partial Public Class frmPreference
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads captions by numeric index from langue.label, and starting values from the settings
    ''' store and My.Settings. It only reads values and sets controls; nothing is saved here.
    ''' </summary>
    Public Sub displaylabel()
        'Impression
        Me.Label12.Text = langue.label(508)
        Me.Label13.Text = langue.label(509)
        Me.BtnGetUser.Text = langue.label(510)
        Me.CheckBox2.Text = langue.label(511)

        ' CheckBox2 and chk_pratiques below both show the same dgv_pratiques key, read here
        ' through isTrue and later by comparing its text to "True".
        If settings.isTrue("dgv_pratiques") Then
            Me.CheckBox2.Checked = True
        Else
            Me.CheckBox2.Checked = False
        End If

        ' The printing controls can be used only when IsPrntInstall is set; otherwise they still
        ' show their values but are greyed out.
        If IsPrntInstall Then
            Me.CheckBox2.Enabled = True
            BtnGetUser.Enabled = True
            ListBox1.Enabled = True
            ListBox2.Enabled = True
        Else
            Me.CheckBox2.Enabled = False
            Me.BtnGetUser.Enabled = False
            Me.ListBox1.Enabled = False
            Me.ListBox2.Enabled = False
        End If

        'Page diverse
        Me.Text = langue.label(11)
        Me.GroupBox2.Text = langue.label(17) 'page1.section Cabinet
        Me.Label3.Text = langue.label(18)
        Me.Label4.Text = langue.label(19)
        Me.Label5.Text = langue.label(20)
        Me.Button1.Text = langue.label(21)
        Me.Label10.Text = langue.label(25)
        Me.Label11.Text = langue.label(26)
        Me.BtnSaveqif.Text = langue.label(28)

        Me.Label6.Text = langue.label(199)

        Me.chkLogin.Text = langue.label(513)
        Me.CheckBox1.Text = langue.label(451)

        ' These captions are built by appending the last backup date and folder to the label text.
        Me.Label15.Text = langue.label(517) & My.Settings.LastDateBackup
        Me.txtbakcuppath.Text = langue.label(523) & My.Settings.LastFolderBackup
        Me.CheckBox3.Text = langue.label(518)
        Me.Label17.Text = langue.label(519)
        Me.GroupBox8.Text = langue.label(521)
        Me.MaskedTextBox1.Text = My.Settings.DaysInterBackup
        Me.CheckBox3.Checked = My.Settings.MakeManualBackup


        TabPage1.Text = langue.label(39)
        TabPage2.Text = langue.label(40)
        TabPage4.Text = langue.label(42)

        Me.GroupBox4.Text = "Options de connexion à votre agenda en ligne"
        Me.lblTitreSynchro.Text = langue.label(346)
        Me.lblTitreSynchro.AutoSize = True
        Me.Label6.AutoSize = True
        ' lblTitreSynchro is set twice, so the later label(454) is the text that shows.
        Me.lblTitreSynchro.Text = langue.label(454)
        Me.chkSynchro.Text = langue.label(455)

        Me.lblPref1.Text = langue.label(470)
        Me.txtBoxPref1.Text = My.Settings.appelmasque
        Me.txtPref1.Text = langue.label(469)
        Me.BtnFacturation.Text = langue.label(471)
        Me.BtnDossier.Text = langue.label(497)
        Me.GroupBox7.Text = langue.label(472)
        Me.chkLogin.Text = langue.label(513)

        Me.GroupBox9.Text = langue.label(532)
        Me.Button5.Text = langue.label(566)

        'dossiers
        If settings.GetValue_settings("dgv_age") = "True" Then
            Me.chk_age.Checked = True
        Else
            Me.chk_age.Checked = False
        End If

        If settings.GetValue_settings("dgv_zip") = "True" Then
            Me.chk_zip.Checked = True
        Else
            Me.chk_zip.Checked = False
        End If


        If settings.GetValue_settings("dgv_correspondant") = "True" Then
            Me.chk_correspondant.Checked = True
        Else
            Me.chk_correspondant.Checked = False
        End If

        If settings.GetValue_settings("dgv_origine") = "True" Then
            Me.chk_origine.Checked = True
        Else
            Me.chk_origine.Checked = False
        End If


        If settings.GetValue_settings("dgv_approche") = "True" Then
            Me.chk_approche.Checked = True
        Else
            Me.chk_approche.Checked = False
        End If


        If settings.GetValue_settings("dgv_diagnostic") = "True" Then
            Me.chk_diagnostic.Checked = True
        Else
            Me.chk_diagnostic.Checked = False
        End If


        If settings.GetValue_settings("dgv_firstconsult") = "True" Then
            Me.chk_first.Checked = True
        Else
            Me.chk_first.Checked = False
        End If


        If settings.GetValue_settings("dgv_lastconsult") = "True" Then
            Me.chk_last.Checked = True
        Else
            Me.chk_last.Checked = False
        End If

        If settings.GetValue_settings("dgv_masktel") = "True" Then
            Me.chk_masktel.Checked = True
        Else
            Me.chk_masktel.Checked = False
        End If


        If settings.GetValue_settings("dgv_dsm") = "True" Then
            Me.chk_dsm.Checked = True
        Else
            Me.chk_dsm.Checked = False
        End If

        If settings.GetValue_settings("dgv_docpourlepatient") = "True" Then
            Me.chk_docpatient.Checked = True
        Else
            Me.chk_docpatient.Checked = False
        End If

        If settings.GetValue_settings("dgv_pratiques") = "True" Then
            Me.chk_pratiques.Checked = True
        Else
            Me.chk_pratiques.Checked = False
        End If

        If settings.isTrue("liberal") Then
            Me.chk_liberal.Checked = True
        Else
            Me.chk_liberal.Checked = False
        End If

        If settings.isTrue("readremise") Then
            Me.chk_readLastRemise.Checked = True
        Else
            Me.chk_readLastRemise.Checked = False
        End If

        If settings.isTrue("display_alert_fa") Then
            Me.CheckBox_alertFA.Checked = True
        Else
            Me.CheckBox_alertFA.Checked = False
        End If
        ' max_fileactive goes through CastInteger before it is shown, so the box holds the integer
        ' form of the stored text.
        Me.TextBox_MaxFA.Text = ClassVelriNix.CastInteger(settings.GetValue_settings("max_fileactive"))

        'page2 plugin
        Me.txtbox_devise.Text = settings.GetValue_settings("v8_devise")

        'page4 a propos
        Me.HelpProvider1.HelpNamespace = My.Settings.helpfile


        Me.Label8.Text = langue.label(167) & enigma.defaultPass


        'Remise de chèques
        Dim ref(), txt As String
        ' These are the same three keys that BtnSaveqif writes.
        Me.txtCat.Text = settings.GetValue_settings("Categorie")
        Me.txtSousCat.Text = settings.GetValue_settings("SousCategorie")
        Me.txt_compteBQE.Text = settings.GetValue_settings("CompteBanque")

        txt = ClassVelriNix.GetReference()
        ' GetReference is expected to hold a hyphen, as in "RC-0042" giving "RC" and "0042".
        ' Without one, the prefix box is left empty and the whole text goes to the number box. The
        ' text is cut at its last hyphen, so a prefix that holds a hyphen is kept whole.
        ref = txt.Split("-"c)
        Me.txt_ref_prefixe.Text = String.Join("-", ref, 0, ref.Length - 1)
        Me.txt_ref_num.Text = ref(ref.Length - 1)


        ' These three boxes read My.Settings directly, unlike the settings-store keys above.
        Me.chkSynchro.Checked = My.Settings.synchroOutlook
        Me.chk_qif.Checked = My.Settings.ExportationQIF
        Me.chk_remise.Checked = My.Settings.ExportationRemise


        Me.txtcabinet_adeli.Text = settings.GetValue_settings("adeli")
        Me.txtcabinet_adresse.Text = settings.GetValue_settings("adresse_cabinet")
        Me.txtcabinet_email.Text = settings.GetValue_settings("email_cabinet")
        Me.txtcabinet_nom.Text = settings.GetValue_settings("nom_cabinet")
        Me.txtcabinet_siren.Text = settings.GetValue_settings("siren")
        Me.txtcabinet_site.Text = settings.GetValue_settings("site_cabinet")
        Me.txtcabinet_tel.Text = settings.GetValue_settings("tel_cabinet")
        Me.txtcabinet_titre.Text = settings.GetValue_settings("titre_cabinet")


        'page synchros 
        Me.TextBoxDoctorID.Text = settings.GetValue_settings("dokiliko_doctorID")
        Me.TextBoxPracticeID.Text = settings.GetValue_settings("dokiliko_PracticeID")
        Me.TextBoxLogin.Text = settings.GetValue_settings("dokiliko_login")
        Me.TextBoxPassword.Text = settings.GetValue_settings("dokiliko_password")


        chkBoxOutlook.Checked = My.Settings.SyncOutlook
        chkBoxMatch.Checked = My.Settings.SyncMatch
        chkBoxDokilico.Checked = My.Settings.SyncDokiliko
        ChkBoxGCal.Checked = My.Settings.SyncGCal

        TextBox_gaccount.Text = settings.GetValue_settings("GoogleUsername")
        ' The combo box is enabled just long enough to add and select the saved calendar name,
        ' then disabled again. It shows the stored choice without a fetched list, and
        ' Btn_selectgCal refills it.
        ComboBoxGooglelistCal.Enabled = True
        ComboBoxGooglelistCal.Items.Add(settings.GetValue_settings("GoogleCalname"))
        ComboBoxGooglelistCal.SelectedItem = settings.GetValue_settings("GoogleCalname")
        ComboBoxGooglelistCal.Enabled = False


        ' The Google fields follow SyncGCal and the four login fields follow SyncDokiliko, which
        ' matches what the check box handlers set later.
        TextBox_gaccount.Enabled = My.Settings.SyncGCal
        Btn_selectgCal.Enabled = My.Settings.SyncGCal
        BtnSaveGoogleAcount.Enabled = My.Settings.SyncGCal

        TextBoxDoctorID.Enabled = My.Settings.SyncDokiliko
        TextBoxPracticeID.Enabled = My.Settings.SyncDokiliko
        TextBoxLogin.Enabled = My.Settings.SyncDokiliko
        TextBoxPassword.Enabled = My.Settings.SyncDokiliko

        'questionnaire
        If Not ClassVelriNix.AccesQuestionnaires Then
            ' RemoveAt(4) drops the fifth tab by its position, so it depends on the page order in
            ' TabControl1; moving tabs would remove a different page.
            TabControl1.TabPages.RemoveAt(4)
        End If
    End Sub


    ''' <summary>
    ''' Opens the DAO database at CheminBase, exclusive and writable, with the old password, then
    ''' asks DAO to swap that password for NouveauPass. Returns True on success and False if
    ''' NewPassword throws, and closes the database on both paths. An error while opening is not
    ''' caught here and reaches the caller's Try in gestionChangementMdP.
    ''' </summary>
    Public Function P_ChangerMotDePasse(ByVal CheminBase As String, ByVal NouveauPass As String, ByVal VieuxPass As String) As Boolean
        Dim BaseChiffree As DAO.Database
        BaseChiffree = DBEngine.OpenDatabase(CheminBase, True, False, "MS Access;PWD=" & VieuxPass)
        Try
            BaseChiffree.NewPassword(VieuxPass, NouveauPass)
            BaseChiffree.Close()
            Return True
        Catch e As Exception
            BaseChiffree.Close()
            Return False
        End Try
    End Function


    'Fonction qui vérifie et execute le changement de mot de passe de la base de données 
    Private Function gestionChangementMdP() As Boolean
        Dim cheminaccess As String = enigma.Decoding(My.Settings.CheminAcces)

        ' CheminAcces is stored encoded and decoded just above. Its last three characters are
        ' replaced by mdb, so C:\base.abc becomes C:\base.mdb. A decoded path shorter than three
        ' characters makes Substring throw.
        Dim fichiertestmdb As String = cheminaccess.Substring(0, cheminaccess.Length - 3) + "mdb"

        If Not My.Computer.FileSystem.FileExists(fichiertestmdb) Then
            MsgBox("Le fichier est inaccessible. Le mot de passe n'a pas été modifié." + vbCrLf + "Le fichier est introuvable", MsgBoxStyle.Critical, "Echec du changement de mot de passe")
            ClassVelriNix.log("[ALERT MOT DE PASSE] : Le fichier " + fichiertestmdb + " est introuvable sur l'ordinateur et la modification du mot de passe n'a pas pu se dérouler")
            Return False
        End If

        ' The colours are reset first so that a red box from an earlier failed attempt clears when
        ' the checks run again.
        txtBoxActualPass.BackColor = Color.White
        txtBoxNewMdP.BackColor = Color.White
        txtBoxNewMdP2.BackColor = Color.White

        ' The checks run in a fixed order and the first failure returns False: IsCryptageOK, then
        ' the current password against the decoded Acces setting, then the two new entries
        ' matching, then a length of at least 7. Only the first check clears txtBoxActualPass.
        If Not IsCryptageOK(txtBoxNewMdP.Text) Then
            txtBoxNewMdP.BackColor = Color.Red
            langue.message("61", MsgBoxStyle.Critical)
            txtBoxActualPass.Text = ""
            Return False
        End If

        Dim actualPass As String = Me.txtBoxActualPass.Text

        If actualPass <> enigma.Decoding(My.Settings.Acces) Then
            Me.ErrorProvider1.SetError(txtBoxActualPass, "Ce n'est pas le mot de passe actuellement utilisé.")
            Return False
        Else
            Me.ErrorProvider1.SetError(txtBoxActualPass, "")
        End If

        If Me.txtBoxNewMdP.Text <> Me.txtBoxNewMdP2.Text Then
            Me.ErrorProvider1.SetError(txtBoxNewMdP, "Les 2 mots de passe doivent être identiques.")
            Me.ErrorProvider1.SetError(txtBoxNewMdP2, "Les 2 mots de passe doivent être identiques.")
            Return False
        Else
            Me.ErrorProvider1.SetError(txtBoxNewMdP, "")
            Me.ErrorProvider1.SetError(txtBoxNewMdP2, "")
        End If

        ' Example: a password of 6 characters fails here, while one of 7 characters passes.
        If Me.txtBoxNewMdP.Text.Length < 7 Then
            Me.ErrorProvider1.SetError(txtBoxNewMdP, "Votre mot de passe doit comporter au moins 7 caractères.")
            Return False
        Else
            Me.ErrorProvider1.SetError(txtBoxNewMdP, "")
        End If

        ' If P_ChangerMotDePasse throws, the catch logs the error and warns the user. The function
        ' then reaches End Function with no Return, which gives False, so the click handler saves
        ' nothing.
        Try

            If P_ChangerMotDePasse(fichiertestmdb, Me.txtBoxNewMdP.Text, actualPass) Then
                Return True
            Else
                MsgBox("Le changement du mot de passe est impossible. Vous devrez le modifier manuellement.", MsgBoxStyle.Critical, "Echec du changement de mot de passe")
                Return False
            End If

        Catch ex As Exception
            ClassVelriNix.log("[ALERT] L'utilisateur a essayé de changer le mot de passe mais a eu l'erreur : " + ex.Message)
            MsgBox("Oups, une erreure inconnue est survenue. Le mot de passe n'a pas été modifié ! " + vbCrLf + "Envoyez le journal d'aide au support.", MsgBoxStyle.Critical, "Echec du changement de mot de passe")
        End Try

    End Function

    'Lance vérif vérif ? vrai on enregistre le mdp false : on ne touche à rien
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        If gestionChangementMdP() Then
            ' The new password is stored, encoded, only after the database itself has been
            ' re-keyed, so the setting and the file stay in step.
            My.Settings.Acces = enigma.Encoding(Me.txtBoxNewMdP.Text)
            My.Settings.Save()
            Me.Close()

            ' The connection string is rebuilt after Acces is saved. Close is requested first, so
            ' the confirmation box appears once the form has been asked to close.
            SQL.STRING_CONNEXION = ClassVelriNix.GetStringConnexion()
            MsgBox("Le mot de passe de votre fichier a bien été modifié.", MsgBoxStyle.Information, "Changement du mot de passe")
        Else
            'ne rien faire
        End If
    End Sub


    Private Sub BtnSaveqif_Click_1(sender As Object, e As EventArgs) Handles BtnSaveqif.Click

        ' Values are cleaned with CleanText before they are stored, then read back so the boxes
        ' show what was actually stored rather than what was typed.
        settings.SetValue_settings("Categorie", ClassVelriNix.CleanText(Me.txtCat.Text), "")
        settings.SetValue_settings("SousCategorie", ClassVelriNix.CleanText(Me.txtSousCat.Text), "")
        settings.SetValue_settings("CompteBanque", ClassVelriNix.CleanText(Me.txt_compteBQE.Text), "")

        Me.txtCat.Text = settings.GetValue_settings("Categorie")
        Me.txtSousCat.Text = settings.GetValue_settings("SousCategorie")
        Me.txt_compteBQE.Text = settings.GetValue_settings("CompteBanque")
        MsgBox("Vos préférences d'exportation vers MS Money ont été enregistrées.", MsgBoxStyle.Information, "Mise à jour de vos paramètres")
    End Sub

    ''' <summary>
    ''' Unlocks the two reference boxes and the save button; Btn_ref_save locks them again.
    ''' </summary>
    Private Sub Btn_ref_modify_Click(sender As Object, e As EventArgs) Handles Btn_ref_modify.Click
        txt_ref_num.ReadOnly = False
        txt_ref_prefixe.ReadOnly = False
        Btn_ref_save.Enabled = True
    End Sub

    Private Sub Btn_ref_save_Click(sender As Object, e As EventArgs) Handles Btn_ref_save.Click
        ' The prefix and the number are stored as separate keys. The message then shows
        ' GetReference, so the user sees the combined reference as rebuilt from storage.
        settings.SetValue_settings("reference_prefixe", txt_ref_prefixe.Text, "Préfixe Référence")
        settings.SetValue_settings("reference_numero", txt_ref_num.Text, "")
        MsgBox("La nouvelle référence en cours est : " & ClassVelriNix.GetReference(), MsgBoxStyle.Information, "Références des remises de chèques")
        txt_ref_num.ReadOnly = True
        txt_ref_prefixe.ReadOnly = True
        Btn_ref_save.Enabled = False
    End Sub

    ''' <summary>
    ''' Checking one sync option unchecks the other two. Setting their Checked to False raises their
    ''' own CheckedChanged handlers, so ChkBoxGCal's else branch also disables the Google controls.
    ''' chkBoxMatch is not part of this exclusion, and these handlers change My.Settings without
    ''' saving it.
    ''' </summary>
    Private Sub chkBoxOutlook_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxOutlook.CheckedChanged
        If chkBoxOutlook.Checked Then
            'désactive les autres cases à cocher 
            chkBoxDokilico.Checked = False
            My.Settings.SyncDokiliko = False
            ChkBoxGCal.Checked = False
            My.Settings.SyncGCal = False
            My.Settings.SyncOutlook = True
        Else
            My.Settings.SyncOutlook = False
        End If
    End Sub

    Private Sub ChkBoxGCal_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBoxGCal.CheckedChanged

        ' The same exclusion from the Google side. Enabling the account box and the buttons lets
        ' the user enter an account and fetch its calendars.
        If ChkBoxGCal.Checked Then
            chkBoxDokilico.Checked = False
            My.Settings.SyncDokiliko = False
            chkBoxOutlook.Checked = False
            My.Settings.SyncOutlook = False
            Btn_selectgCal.Enabled = True
            TextBox_gaccount.Enabled = True
            My.Settings.SyncGCal = True

            Btn_selectgCal.Enabled = True
            BtnSaveGoogleAcount.Enabled = True
        Else
            'gestion google
            My.Settings.SyncGCal = False
            Btn_selectgCal.Enabled = False
            TextBox_gaccount.Enabled = False
            Btn_selectgCal.Enabled = False
            BtnSaveGoogleAcount.Enabled = False
        End If
    End Sub

    Private Sub Btn_selectgCal_Click(sender As Object, e As EventArgs) Handles Btn_selectgCal.Click
        ' Answering Yes only opens the help at the keyword shown and saves nothing. Any other
        ' answer saves the account name first, then clears and refills the calendar list.
        If MsgBox("Souhaitez vous consulter l'aide à la configuration (fortement recommandé) ?", MsgBoxStyle.YesNo, "Fichier non décrypté") = MsgBoxResult.Yes Then
            Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "Agenda Google")

        Else

            settings.SetValue_settings("GoogleUsername", TextBox_gaccount.Text, "email du compte Google")
            ComboBoxGooglelistCal.Items.Clear()
            ' GetcalendarList fills the combo box and reports whether it succeeded. On failure the
            ' list, which was just cleared, stays disabled, so nothing can be picked.
            If CalGoogle.GetcalendarList(ComboBoxGooglelistCal) Then
                ComboBoxGooglelistCal.Enabled = True
            Else
                ComboBoxGooglelistCal.Enabled = False
                MsgBox("La connexion à votre calendrier Google a échoué." & vbCrLf _
    & "Vérifiez vos paramètres et n'oubliez pas d'autoriser VelriNix à se connecter à votre calendrier.", MsgBoxStyle.Exclamation, "Calendrier Google")

            End If

        End If
    End Sub

End Class
