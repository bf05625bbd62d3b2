' Binds WinForms controls to a DataSet and edits a patient record. Navigateur keeps parallel lists
' of controls and column names and copies one row of the first table into them. Its index courant
' counts from the end of the table, so the displayed position is max minus courant. RefreshDts or
' active must run before the move methods so that DtsNav and max are set. ObjMaj pairs a similar
' control list with default values and tracks edit or insert state through one toolbar button and
' an asterisk on a Consultations tab. patient validates values in its setters, collecting messages
' in MsgErreur and tinting the matching Consultations control.
Imports System.Data.OleDb
Imports DAO
Imports Newtonsoft.Json

''' <summary>
''' Fills registered controls from one row of the first table of a DataSet and drives four optional
''' toolbar buttons and a position label.
''' </summary>
Public Class Navigateur
    Private DtsNav As DataSet
    ''' <summary>
    ''' Row count of the first table, refreshed only in active; the move methods and Recherche read
    ''' it without recounting.
    ''' </summary>
    Private max As Integer
    ''' <summary>
    ''' Row index counted from the end: the label shows max - courant, so index max-1 is position 1
    ''' and index 0 is position max.
    ''' </summary>
    Private courant As Integer
    ''' <summary>
    ''' Parallel to Listechamps: entry i is filled from the column named by Listechamps(i).
    ''' </summary>
    Private ListeObjet As ArrayList
    Private Listechamps As ArrayList
    Private BtnPrem As ToolStripButton
    Private BtnDern As ToolStripButton
    Private BtnAvant As ToolStripButton
    Private BtnApres As ToolStripButton
    Private LblPosition As ToolStripLabel
    Private TxtPosition As Label
    ''' <summary>
    ''' Either "4Bouton2Label" from the button constructor or "SansBouton"; the latter makes
    ''' RefreshDts, ModifObjet and Recherche leave the buttons and label alone.
    ''' </summary>
    Private mode As String = "4Bouton2Label"

    ''' <summary>
    ''' Keeps the toolbar controls; every move method and testbouton write to them, so button
    ''' navigation needs this constructor.
    ''' </summary>
    Public Sub New(ByVal prem As ToolStripButton, ByVal avant As ToolStripButton, ByVal apres As ToolStripButton, ByVal dern As ToolStripButton, ByVal positionlbl As ToolStripLabel)
        BtnPrem = prem
        BtnDern = dern
        BtnAvant = avant
        BtnApres = apres
        LblPosition = positionlbl
        ListeObjet = New ArrayList
        Listechamps = New ArrayList
        courant = 0
    End Sub


    ''' <summary>
    ''' Variant without buttons or label; the mode flag keeps RefreshDts, ModifObjet and Recherche
    ''' away from them.
    ''' </summary>
    Public Sub New()
        mode = "SansBouton"
        ListeObjet = New ArrayList
        Listechamps = New ArrayList
        courant = 0
    End Sub

    ''' <summary>
    ''' Shows row index 0, which is the last position in the label's numbering; in button mode
    ''' active then recounts rows, resets the buttons and fills the controls a second time.
    ''' </summary>
    Public Sub RefreshDts(ByVal dts As DataSet)
        courant = 0 ' on ajoute cette ligne pour rebaser à zero
        DtsNav = dts
        ModifObjet()
        If mode <> "SansBouton" Then
            active()
        End If
    End Sub

    ''' <summary>
    ''' Jumps to position 1, which is row index max-1: with five rows courant becomes 4 and the
    ''' label reads "1/5". With zero or one row all four buttons go off.
    ''' </summary>
    Public Sub premier()
        If max = 0 Or max = 1 Then
            BtnPrem.Enabled = False
            BtnAvant.Enabled = False
            BtnDern.Enabled = False
            BtnApres.Enabled = False
        Else
            BtnPrem.Enabled = False
            BtnAvant.Enabled = False
            BtnDern.Enabled = True
            BtnApres.Enabled = True
        End If

        courant = max - 1
        LblPosition.Text = "1/" + max.ToString
        ModifObjet()

    End Sub

    ''' <summary>
    ''' Jumps to row index 0, shown as position max, e.g. "5/5"; with several rows only BtnPrem and
    ''' BtnAvant stay enabled.
    ''' </summary>
    Public Sub dernier()
        If max = 0 Or max = 1 Then
            BtnPrem.Enabled = False
            BtnAvant.Enabled = False
            BtnDern.Enabled = False
            BtnApres.Enabled = False
        Else
            BtnPrem.Enabled = True
            BtnAvant.Enabled = True
            BtnDern.Enabled = False
            BtnApres.Enabled = False
        End If
        courant = 0
        LblPosition.Text = max.ToString + "/" + max.ToString
        ModifObjet()

    End Sub

    ''' <summary>
    ''' Steps one row toward index max-1, so the displayed position falls by one: from courant 2 of
    ''' 5 the label goes from "3/5" to "2/5". The index is not bounded here; the buttons disabled at
    ''' max-1 are what stop further steps.
    ''' </summary>
    Public Sub avant()
        courant += 1

        If courant = max - 1 Then
            BtnPrem.Enabled = False
            BtnAvant.Enabled = False
            BtnDern.Enabled = True
            BtnApres.Enabled = True
        Else
            BtnPrem.Enabled = True
            BtnAvant.Enabled = True
            BtnDern.Enabled = True
            BtnApres.Enabled = True
        End If

        LblPosition.Text = (max - courant).ToString + "/" + max.ToString
        ModifObjet()

    End Sub

    ''' <summary>
    ''' Steps toward index 0, raising the displayed position by one; at index 0 the BtnDern/BtnApres
    ''' pair is disabled, which is what keeps the index from going below zero.
    ''' </summary>
    Public Sub apres()
        courant -= 1
        If courant = 0 Then
            BtnPrem.Enabled = True
            BtnAvant.Enabled = True
            BtnDern.Enabled = False
            BtnApres.Enabled = False
        Else
            BtnPrem.Enabled = True
            BtnAvant.Enabled = True
            BtnDern.Enabled = True
            BtnApres.Enabled = True
        End If
        LblPosition.Text = (max - courant).ToString + "/" + max.ToString
        ModifObjet()
    End Sub

    ''' <summary>
    ''' Registers a control with the column that feeds it; this is the only place either list grows,
    ''' so index i in one always matches index i in the other.
    ''' </summary>
    Public Sub ajoutObjet(ByVal objet As Object, ByVal champs As String)
        ListeObjet.Add(objet)
        Listechamps.Add(champs)
    End Sub

    Private Sub ModifObjet()
        ' Filling runs only when the first table has at least one row. Otherwise the four
        ' navigation buttons, where there are any, are disabled and the controls keep their
        ' previous text.
        If DtsNav.Tables(0).Rows.Count <> 0 Or DtsNav.Tables(0).Rows.Count = 1 Then

            Dim ind As Integer


            ' Each registered control is matched by type; types not listed, such as Button, are
            ' skipped. RichTextBox and MaskedTextBox do not derive from TextBox, so each reaches
            ' only its own branch.
            For ind = 0 To ListeObjet.Count - 1

                If TypeOf ListeObjet(ind) Is Label Then
                    Dim objet As Label
                    objet = ListeObjet(ind)
                    Dim champs As String
                    champs = Listechamps(ind)
                    ' Blank or whitespace-only cells, DBNull included since its text is empty,
                    ' show as "NC" in labels.
                    objet.Text = DtsNav.Tables(0).Rows(courant)(champs).ToString
                    If objet.Text.Trim = "" Then objet.Text = "NC"
                End If

                If TypeOf ListeObjet(ind) Is TextBox Then
                    Dim objet As TextBox
                    objet = ListeObjet(ind)
                    Dim champs As String
                    champs = Listechamps(ind)
                    ' Text boxes get the cell text trimmed at both ends.
                    objet.Text = DtsNav.Tables(0).Rows(courant)(champs).ToString.Trim
                End If

                If TypeOf ListeObjet(ind) Is RichTextBox Then
                    Dim objet As RichTextBox
                    objet = ListeObjet(ind)
                    Dim champs As String
                    champs = Listechamps(ind)
                    ' A non-empty cell starting with "{" is loaded as RTF markup, any other
                    ' non-empty cell as plain text, and an empty cell clears the box.
                    If DtsNav.Tables(0).Rows(courant)(champs).ToString.Length Then
                        If DtsNav.Tables(0).Rows(courant)(champs).ToString(0) = "{" Then
                            objet.Rtf = DtsNav.Tables(0).Rows(courant)(champs).ToString
                        Else
                            objet.Text = DtsNav.Tables(0).Rows(courant)(champs).ToString
                        End If
                    Else
                        objet.Text = ""
                    End If
                End If

                If TypeOf ListeObjet(ind) Is DateTimePicker Then
                    Dim objet As DateTimePicker
                    objet = ListeObjet(ind)
                    Dim champs As String
                    champs = Listechamps(ind)
                    ' The cell is assigned directly, so it must convert to a Date within the
                    ' picker's range or the assignment raises.
                    objet.Value = DtsNav.Tables(0).Rows(courant)(champs)
                End If

                If TypeOf ListeObjet(ind) Is ComboBox Then
                    Dim objet As ComboBox
                    objet = ListeObjet(ind)
                    Dim champs As String
                    champs = Listechamps(ind)
                    objet.Text = DtsNav.Tables(0).Rows(courant)(champs).ToString
                    If DtsNav.Tables(0).Rows(courant)(champs).ToString = "" Then objet.SelectedIndex = -1   ' Mono keeps a drop-down list's previous choice for ""
                End If

                If TypeOf ListeObjet(ind) Is MaskedTextBox Then
                    Dim objet As MaskedTextBox
                    objet = ListeObjet(ind)
                    Dim champs As String
                    champs = Listechamps(ind)
                    objet.Text = DtsNav.Tables(0).Rows(courant)(champs).ToString
                End If

            Next
        ElseIf mode <> "SansBouton" Then

            BtnPrem.Enabled = False
            BtnDern.Enabled = False
            BtnApres.Enabled = False
            BtnAvant.Enabled = False

        End If

    End Sub


    ''' <summary>
    ''' Recounts rows into max, rewrites the label, refills the controls and sets the buttons; with
    ''' three rows at courant 0 the label shows "3/3" and only BtnPrem and BtnAvant stay on.
    ''' </summary>
    Public Sub active()

        max = DtsNav.Tables(0).Rows.Count
        LblPosition.Text = (max - courant).ToString + "/" + max.ToString
        ModifObjet()
        testbouton()
    End Sub

    ''' <summary>
    ''' Scans every row and keeps the last match, so with duplicates the highest index wins; when
    ''' nothing matches it returns False and leaves courant and the controls unchanged.
    ''' </summary>
    Public Function Recherche(ByVal champs As String, ByVal valeur As String) As Boolean
        Dim daterecherch As Date
        Dim ind As Integer
        Dim trouv As Boolean = False

        ' A DateConsult cell is converted to Date before the comparison, so it is matched as a
        ' date rather than by its exact text.
        If champs = "DateConsult" Then
            For ind = 0 To DtsNav.Tables(0).Rows.Count - 1
                daterecherch = DtsNav.Tables(0).Rows(ind)(champs).ToString
                If daterecherch = valeur Then
                    courant = ind
                    trouv = True
                End If
            Next
        Else
            ' Other columns match when the cell text equals valeur as a string.
            For ind = 0 To DtsNav.Tables(0).Rows.Count - 1
                If DtsNav.Tables(0).Rows(ind)(champs).ToString = valeur Then
                    courant = ind
                    trouv = True
                End If
            Next
        End If

        If Not trouv Then
            Return False
        End If

        ' Uses max from the last active call; it is not recounted here.
        If mode <> "SansBouton" Then
            LblPosition.Text = (max - courant).ToString + "/" + max.ToString
        End If

        ModifObjet()

        If mode <> "SansBouton" Then
            testbouton()
        End If
        Return True

    End Function

    ''' <summary>
    ''' Sets Enabled on every registered control of the listed types, Button included, without
    ''' touching the navigation buttons.
    ''' </summary>
    Public Sub enabled(ByVal activé As Boolean)

        Dim ind As Integer

        For ind = 0 To ListeObjet.Count - 1

            If TypeOf ListeObjet(ind) Is Label Then
                Dim objet As Label
                objet = ListeObjet(ind)
                objet.Enabled = activé

            End If

            If TypeOf ListeObjet(ind) Is TextBox Then
                Dim objet As TextBox
                objet = ListeObjet(ind)
                objet.Enabled = activé

            End If

            If TypeOf ListeObjet(ind) Is MaskedTextBox Then
                Dim objet As MaskedTextBox
                objet = ListeObjet(ind)
                objet.Enabled = activé

            End If

            If TypeOf ListeObjet(ind) Is RichTextBox Then
                Dim objet As RichTextBox
                objet = ListeObjet(ind)
                objet.Enabled = activé
            End If

            If TypeOf ListeObjet(ind) Is DateTimePicker Then
                Dim objet As DateTimePicker
                objet = ListeObjet(ind)
                objet.Enabled = activé
            End If

            If TypeOf ListeObjet(ind) Is ComboBox Then
                Dim objet As ComboBox
                objet = ListeObjet(ind)
                objet.Enabled = activé
            End If

            If TypeOf ListeObjet(ind) Is Button Then
                Dim objet As Button
                objet = ListeObjet(ind)
                objet.Enabled = activé
            End If
        Next
    End Sub

    ''' <summary>
    ''' Starts with all four buttons on, then with more than one row turns off the pair leading past
    ''' either end: at index 0 BtnDern and BtnApres, at index max-1 BtnPrem and BtnAvant; indexes in
    ''' between keep all four. With zero or one row all four go off.
    ''' </summary>
    Public Sub testbouton()
        BtnPrem.Enabled = True
        BtnAvant.Enabled = True
        BtnDern.Enabled = True
        BtnApres.Enabled = True

        If max > 1 Then
            Select Case courant
                Case 0
                    BtnPrem.Enabled = True
                    BtnAvant.Enabled = True
                    BtnDern.Enabled = False
                    BtnApres.Enabled = False
                Case max - 1
                    BtnPrem.Enabled = False
                    BtnAvant.Enabled = False
                    BtnDern.Enabled = True
                    BtnApres.Enabled = True
            End Select
        Else
            BtnPrem.Enabled = False
            BtnAvant.Enabled = False
            BtnDern.Enabled = False
            BtnApres.Enabled = False
        End If
    End Sub

End Class
''' <summary>
''' Holds controls with their default values and the edit state of one record, shown through
''' BtnAction and the Consultations tab title.
''' </summary>
Public Class ObjMaj
    Dim BtnAction As ToolStripButton
    Private ListeObjet As ArrayList
    ''' <summary>
    ''' Parallel to ListeObjet: entry i is the value RAZ writes back into control i.
    ''' </summary>
    Private ListeValDefaut As ArrayList
    ''' <summary>
    ''' "update" or "insert"; ModeInsert sets insert and DesactiveBtn sets it back.
    ''' </summary>
    Public mode As String = "update"
    ''' <summary>
    ''' Set by ModeInsert and by ModeUpdate in update mode, cleared by DesactiveBtn.
    ''' </summary>
    Public modifié As Boolean = False

    Public Sub New(ByVal btn As ToolStripButton)
        BtnAction = btn
        ListeObjet = New ArrayList
        ListeValDefaut = New ArrayList
    End Sub

    ''' <summary>
    ''' Writes each control's registered default back into it; a DateTimePicker default must convert
    ''' to a Date, and an empty ComboBox default also clears the selection.
    ''' </summary>
    Public Sub RAZ()

        Dim ind As Integer

        For ind = 0 To ListeObjet.Count - 1

            If TypeOf ListeObjet(ind) Is Label Then
                Dim objet As Label
                objet = ListeObjet(ind)
                objet.Text = ListeValDefaut(ind)
            End If

            If TypeOf ListeObjet(ind) Is TextBox Then
                Dim objet As TextBox
                objet = ListeObjet(ind)
                objet.Text = ListeValDefaut(ind)
            End If


            If TypeOf ListeObjet(ind) Is RichTextBox Then
                Dim objet As RichTextBox
                objet = ListeObjet(ind)
                objet.Text = ListeValDefaut(ind)
            End If


            If TypeOf ListeObjet(ind) Is DateTimePicker Then
                Dim objet As DateTimePicker
                objet = ListeObjet(ind)
                objet.Value = ListeValDefaut(ind)
            End If

            If TypeOf ListeObjet(ind) Is ComboBox Then
                Dim objet As ComboBox
                Dim val As String
                objet = ListeObjet(ind)
                val = ListeValDefaut(ind)
                objet.Text = val
                If val = "" Then objet.SelectedIndex = -1   ' Mono keeps a drop-down list's previous choice for ""
            End If

            If TypeOf ListeObjet(ind) Is MaskedTextBox Then
                Dim objet As MaskedTextBox
                objet = ListeObjet(ind)
                objet.Text = ListeValDefaut(ind)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The second argument is stored as the control's default value, not as a column name.
    ''' </summary>
    Public Sub ajoutObjet(ByVal objet As Object, ByVal champs As String)
        ListeObjet.Add(objet)
        ListeValDefaut.Add(champs)
    End Sub

    ''' <summary>
    ''' Passes the SQL text to SQL.connex_Action and returns its Boolean result unchanged.
    ''' </summary>
    Public Function Action(ByVal masql As String) As Boolean
        Return SQL.connex_Action(masql)


    End Function

    ''' <summary>
    ''' Enables and reddens the action button; when the tab at index 1 is selected, its title gets
    ''' one trailing "*" and Consultations.DetailModifié is set.
    ''' </summary>
    Public Sub ActiveBtn()
        BtnAction.Enabled = True ' Permet de modifier les données de la fiche
        BtnAction.ForeColor = Color.Red
        If Consultations.TabControl1.TabPages.IndexOf(Consultations.TabControl1.SelectedTab) = 1 Then
            ' Removing any asterisks before appending one keeps repeated calls from stacking them:
            ' "Fiche*" stays "Fiche*".
            Consultations.TabControl1.SelectedTab.Text = Replace(Consultations.TabControl1.SelectedTab.Text, "*", "")
            Consultations.TabControl1.SelectedTab.Text = Consultations.TabControl1.SelectedTab.Text + "*"
            Consultations.DetailModifié = True

        End If
    End Sub

    ''' <summary>
    ''' Ends editing: button off and black, mode back to update, tints cleared through
    ''' patient.NormalizeForm, modifié cleared, and on the tab at index 1 the asterisk and
    ''' DetailModifié flag removed.
    ''' </summary>
    Public Sub DesactiveBtn()
        BtnAction.Enabled = False
        BtnAction.ForeColor = Color.Black
        mode = "update"
        patient.NormalizeForm()
        modifié = False

        If Consultations.TabControl1.TabPages.IndexOf(Consultations.TabControl1.SelectedTab) = 1 Then
            Consultations.TabControl1.SelectedTab.Text = Replace(Consultations.TabControl1.SelectedTab.Text, "*", "")
            Consultations.DetailModifié = False
        End If
    End Sub

    ''' <summary>
    ''' ActiveBtn runs before RAZ and modifié is set last, so the reset form counts as modified
    ''' before any field is typed.
    ''' </summary>
    Public Sub ModeInsert()
        mode = "insert"
        ActiveBtn()
        RAZ()
        modifié = True

    End Sub

    ''' <summary>
    ''' Acts only in update mode; while an insert is under way the call changes nothing.
    ''' </summary>
    Public Sub ModeUpdate()
        If mode = "update" Then
            ActiveBtn()
            modifié = True

        End If

    End Sub

    ''' <summary>
    ''' Doubles every apostrophe in place in the TextBox text and RichTextBox RTF of registered
    ''' controls, the escape used inside SQL string literals: O'Neil becomes O''Neil, and a second
    ''' call would give O''''Neil. Other types, MaskedTextBox included, are left unchanged.
    ''' </summary>
    Public Sub anticoat()
        Dim ind As Integer
        For ind = 0 To ListeObjet.Count - 1

            If TypeOf ListeObjet(ind) Is TextBox Then
                Dim objet As TextBox
                objet = ListeObjet(ind)
                objet.Text = Replace(objet.Text, "'", "''")
            End If


            If TypeOf ListeObjet(ind) Is RichTextBox Then
                Dim objet As RichTextBox
                objet = ListeObjet(ind)
                objet.Rtf = Replace(objet.Rtf, "'", "''")
            End If

        Next
    End Sub

End Class

''' <summary>
''' Holds one patient record behind validating setters. A failed check appends a message from
''' langue.label to MsgErreur, sets Erreur and tints the matching Consultations control; a passing
''' check restores its colour. Nothing in this class clears Erreur or MsgErreur, so they accumulate
''' until the caller resets them.
''' </summary>
Public Class patient
    Private _dateNaissance As Date
    Private _Nom As String
    Private _Prenom As String
    Private _TelPrincipal As String
    Private _TelSecondaire As String
    Private _email As String
    Private _sexe As Char
    Private _Actif As Boolean
    Private _Adresse1 As String
    Private _Adresse2 As String
    Private _Cp As String
    Private _Ville As String
    Private _Origine As String
    Private _NomOrigine As String
    Private _DatePremiereConsultation As Date
    Private _Motif As String
    Private _Anamnese As String
    Private _Conclusion As String
    Private _DossierPatient As String
    Private _therapie As Integer
    Private _mydiag As Integer
    Public Erreur As Boolean
    Public MsgErreur As String = ""
    ''' <summary>
    ''' Tint applied to a failing field; NormalColor is the tint colorForm restores.
    ''' </summary>
    Public ErrColor As Color = Color.LightBlue
    Public NormalColor As Color = Color.White

    ''' <summary>
    ''' Maps a field key to its Consultations control and applies ErrColor or NormalColor; an
    ''' unknown key changes nothing.
    ''' </summary>
    Private Sub colorForm(ByVal formulaire As String, ByVal err As Boolean)
        Select Case formulaire
            Case "motif"
                If err Then
                    Consultations.txtMotifConsult.BackColor = ErrColor
                Else
                    Consultations.txtMotifConsult.BackColor = NormalColor
                End If
            Case "nom"
                If err Then
                    Consultations.txtNom.BackColor = ErrColor
                Else
                    Consultations.txtNom.BackColor = NormalColor
                End If
            Case "prenom"
                If err Then
                    Consultations.txtPrenom.BackColor = ErrColor
                Else
                    Consultations.txtPrenom.BackColor = NormalColor
                End If
            Case "naissance"
                If err Then
                    Consultations.dtpDateNaiss.BackColor = ErrColor
                Else
                    Consultations.dtpDateNaiss.BackColor = NormalColor
                End If
            Case "tel"
                If err Then
                    Consultations.TxtTelPort.BackColor = ErrColor
                Else
                    Consultations.TxtTelPort.BackColor = NormalColor
                End If
            Case "cp"
                If err Then
                    Consultations.mtxtCodePost.BackColor = ErrColor
                Else
                    Consultations.mtxtCodePost.BackColor = NormalColor
                End If
            Case "ori"
                If err Then
                    Consultations.cboCodeOrigine.BackColor = ErrColor
                Else
                    Consultations.cboCodeOrigine.BackColor = NormalColor
                End If
            Case "sexe"
                If err Then
                    Consultations.cboSexe.BackColor = ErrColor
                Else
                    Consultations.cboSexe.BackColor = NormalColor
                End If
            Case "email"
                If err Then
                    Consultations.txtEMail.BackColor = ErrColor
                Else
                    Consultations.txtEMail.BackColor = NormalColor
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Shared, so it uses its own local white rather than an instance's NormalColor; resets all
    ''' nine controls colorForm can tint.
    ''' </summary>
    Public Shared Sub NormalizeForm()

        Dim NormalColor As Color = Color.White
        Consultations.txtMotifConsult.BackColor = NormalColor
        Consultations.txtNom.BackColor = NormalColor
        Consultations.txtPrenom.BackColor = NormalColor
        Consultations.dtpDateNaiss.BackColor = NormalColor
        Consultations.TxtTelPort.BackColor = NormalColor
        Consultations.mtxtCodePost.BackColor = NormalColor
        Consultations.cboCodeOrigine.BackColor = NormalColor
        Consultations.cboSexe.BackColor = NormalColor
        Consultations.txtEMail.BackColor = NormalColor

    End Sub

    Public Property Motif() As String
        Get
            Return _Motif
        End Get
        Set(ByVal value As String)
            ' The colour is reset before the check so a valid value clears an earlier highlight;
            ' whitespace-only input trims to empty and fails.
            _Motif = value.Trim
            colorForm("motif", False)
            If _Motif.Length = 0 Then
                MsgErreur += langue.label(368) & vbCr
                colorForm("motif", True)
                Erreur = True
            End If
        End Set
    End Property

    Public Property Actif() As Boolean
        Get
            Return _Actif
        End Get
        Set(ByVal value As Boolean)
            _Actif = value
        End Set
    End Property


    Public Property CP() As String
        Get

            Return _Cp
        End Get
        Set(ByVal value As String)
            ' The value is stored before the check, so a rejected code is still kept; lengths 2 to
            ' 12 pass, so "75" passes while "7" or a 13-character string fails.
            _Cp = value
            If _Cp.Length < 13 And _Cp.Length >= 2 Then
                _Cp = value
                colorForm("cp", False)
            Else
                MsgErreur += langue.label(364) & vbCr
                Erreur = True
                colorForm("cp", True)
            End If

        End Set

    End Property

    Public Property TelPrincipal() As String
        Get

            Return _TelPrincipal

        End Get
        Set(ByVal value As String)
            ' The field is cleared first; only a value TestTel accepts is kept, trimmed.
            _TelPrincipal = ""


            If ClassVelriNix.TestTel(value) Then
                _TelPrincipal = Trim(value)
                colorForm("tel", False)
            Else
                _TelPrincipal = ""
                MsgErreur += langue.label(365) & vbCr
                Erreur = True
                colorForm("tel", True)
            End If
        End Set
    End Property

    Public Property Origine() As String
        Get
            Return _Origine
        End Get
        Set(ByVal value As String)
            ' An empty origin is rejected and the previous value is kept.
            If value <> "" Then
                _Origine = value
                colorForm("ori", False)
            Else
                MsgErreur += langue.label(367) & vbCr
                Erreur = True
                colorForm("ori", True)
            End If
        End Set
    End Property

    Public Property Nom() As String
        Get
            Return _Nom
        End Get
        Set(ByVal value As String)
            ' The cleaned text is what gets checked, so input that CleanText reduces to nothing
            ' fails as empty.
            _Nom = ClassVelriNix.CleanText(value)
            If _Nom.Length = 0 Then

                MsgErreur += langue.label(360) & vbCr
                Erreur = True
                colorForm("nom", True)
            Else
                colorForm("nom", False)
            End If
        End Set
    End Property

    Public Property Prenom() As String
        Get
            Return _Prenom
        End Get
        Set(ByVal value As String)

            ' Same rule as Nom: the cleaned value must not be empty.
            _Prenom = ClassVelriNix.CleanText(value)

            If _Prenom.Length = 0 Then


                MsgErreur += langue.label(361) & vbCr
                Erreur = True
                colorForm("prenom", True)
            Else
                colorForm("prenom", False)
            End If

        End Set
    End Property

    Public Property DateNaissance() As DateTime
        Get
            Return _dateNaissance
        End Get
        Set(ByVal value As DateTime)
            If IsDate(value) Then
                Dim texte As Date
                texte = value
                ' Accepted only strictly between the 1900 lower bound and today at midnight;
                ' formatting today as a short date drops the time, so today itself and the lower
                ' bound itself both fail.
                If value < CDate(Format(Date.Today, My.Application.Culture.DateTimeFormat.ShortDatePattern)) And value > CDate("01/01/1900") Then
                    _dateNaissance = value
                    colorForm("naissance", False)
                Else
                    MsgErreur += langue.label(362) & vbCr
                    Erreur = True
                    colorForm("naissance", True)

                End If
            Else
                Erreur = True
                colorForm("naissance", True)

                MsgErreur += langue.label(362) & vbCr

            End If
        End Set
    End Property

    Public Property Sexe() As Char
        Get
            Return _sexe
        End Get
        Set(ByVal value As Char)

            Try
                ' Only the first character is kept; ChrW(0), the Char default, is reported as
                ' missing, and any exception here is reported the same way and resets the field to
                ' that default.
                _sexe = value.ToString()(0)
                colorForm("sexe", False)
                If _sexe = ChrW(0) Then

                    MsgErreur += langue.label(369) & vbCr
                    Erreur = True
                    colorForm("sexe", True)

                End If
            Catch ex As Exception
                MsgErreur += langue.label(369) & vbCr
                Erreur = True
                colorForm("sexe", True)
                _sexe = Nothing
            End Try
        End Set
    End Property

    Public Property Email() As String
        Get
            Return _email
        End Get
        Set(ByVal value As String)
            If value <> "" Then
                If value Like "???*@??*.??*" Then
                    _email = value
                    colorForm("email", False)
                Else
                    MsgErreur += langue.label(363) & vbCr
                    Erreur = True
                    colorForm("email", True)
                    _email = ""
                End If
            End If
        End Set
    End Property

    Public Property AdresseLigne1() As String
        Get
            Return _Adresse1
        End Get
        Set(ByVal value As String)
            _Adresse1 = value.ToString.Trim
        End Set
    End Property

    Public Property AdresseLigne2() As String
        Get
            Return _Adresse2
        End Get
        Set(ByVal value As String)
            _Adresse2 = value.ToString.Trim
        End Set
    End Property

    Public Property Ville() As String
        Get
            Return _Ville
        End Get
        Set(ByVal value As String)
            _Ville = value.ToString.Trim
        End Set
    End Property

    Public Property DatePremConsultation() As Date
        Get
            Return _DatePremiereConsultation
        End Get
        Set(ByVal value As Date)
            ' A rejected value adds a message and sets Erreur but tints no control.
            If IsDate(value) Then
                _DatePremiereConsultation = value
            Else
                MsgErreur += langue.label(370) & vbCr
                Erreur = True
            End If
        End Set
    End Property

    Public Property Anamnese() As String
        Get
            Return _Anamnese
        End Get
        Set(ByVal value As String)
            _Anamnese = value.ToString.Trim
        End Set
    End Property

    Public Property Conclusion() As String
        Get
            Return _Conclusion
        End Get
        Set(ByVal value As String)
            _Conclusion = value.ToString.Trim
        End Set
    End Property

    Public Property DossierPatient() As String
        Get
            Return _DossierPatient
        End Get
        Set(ByVal value As String)
            _DossierPatient = value
        End Set
    End Property


    Public Property TelSecondaire() As String
        Get
            Return _TelSecondaire
        End Get
        Set(ByVal value As String)
            ' An empty secondary number is ignored. A valid one resets the shared tel tint, which
            ' also clears a highlight left by a failing TelPrincipal; an invalid one adds its
            ' message without tinting.
            If value <> "" Then
                _TelSecondaire = ""
                If ClassVelriNix.TestTel(value) Then
                    _TelSecondaire = value
                    colorForm("tel", False)
                Else
                    _TelSecondaire = ""
                    MsgErreur += langue.label(366) & vbCr
                    Erreur = True
                End If
            End If
        End Set
    End Property

    Public Property NomOrigine() As String
        Get
            Return _NomOrigine
        End Get
        Set(ByVal value As String)
            _NomOrigine = (value.ToString.Trim)
        End Set
    End Property

    Public Property therapie() As Integer
        Get
            Return _therapie
        End Get
        Set(ByVal value As Integer)
            ' The trimmed text is converted back to Integer on assignment.
            _therapie = value.ToString.Trim
        End Set
    End Property

    ''' <summary>
    ''' Declared as String but stored in an Integer field: the setter converts the trimmed text to a
    ''' number, so non-numeric text raises an InvalidCastException, and the getter returns the
    ''' number as text.
    ''' </summary>
    Public Property mydiag() As String
        Get
            Return _mydiag
        End Get
        Set(ByVal value As String)
            _mydiag = value.ToString.Trim
        End Set
    End Property


End Class
