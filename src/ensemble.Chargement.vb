' Prepares the ensemble form's controls at load time, stores the column checklist in user
' settings, sizes the grid, chart and side panel on resize, and writes a QIF bank file from a
' DataSet. The load handler builds empty column layouts for dtsLivre, dtt and NomPrenomID. It
' fills the checklist from My.Settings and the year and payment-type combos from the
' ConsultationNew and TypePaiement tables, then calls Affichage(0). saveMysettings reads the
' checklist by index, so it depends on the order in which the load handler added the items.
' GenereQIF reads rows by position, so the DataSet it is given must keep the payee, amount,
' payment type, cheque number and date at positions 0, 1, 4, 5 and 6.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Text
Partial Public Class ensemble
    Inherits System.Windows.Forms.Form

#Region "modif"
    ''' <summary>
    ''' Copies the checked state of the ten checklist items, by position, into their settings and
    ''' persists them, so the column choice survives a restart.
    ''' </summary>
    Private Sub saveMysettings()
        My.Settings.List_Id = ListeChamps.GetItemChecked(0)
        My.Settings.List_Nom = ListeChamps.GetItemChecked(1)
        My.Settings.List_Prenom = ListeChamps.GetItemChecked(2)
        My.Settings.List_Tarif = ListeChamps.GetItemChecked(3)
        My.Settings.List_type = ListeChamps.GetItemChecked(4)
        My.Settings.List_cheque = ListeChamps.GetItemChecked(5)
        My.Settings.List_Banque = ListeChamps.GetItemChecked(6)
        My.Settings.List_Compte = ListeChamps.GetItemChecked(7)
        My.Settings.List_rem = ListeChamps.GetItemChecked(8)
        ' Index 9 is saved here, but the load handler forces it checked and never reads List_date
        ' back.
        My.Settings.List_date = ListeChamps.GetItemChecked(9)
        My.Settings.Save()
    End Sub
#End Region

    Private Sub Ensemble_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        HelpProvider.HelpNamespace = "velrinix.chm"
        ToolStripButton_dev.Visible = ClassVelriNix.AdvancedUser
        ToolStripButton_caisse.Visible = ClassVelriNix.AdvancedUser
        'menu contextuel chart
        ToolStripButton8.Visible = True
        SplitContainer1.Visible = False

        'zone temoin en bas à gauche
        displayLabel()
        ' The tooltip shows the stored value of the last QIF export, or a fallback text when that
        ' setting is empty.
        If settings.GetValue_settings("lastQIF") <> "" Then
            TSB_ExportQIF.ToolTipText = "Dernière remise de chèque faite le : " + settings.GetValue_settings("lastQIF")
        Else
            TSB_ExportQIF.ToolTipText = "Aucune exportation n'a été effectuée."
        End If
        SplitContainer1.Dock = DockStyle.Fill

        '*********************************************************************
        '*********************************************************************
        '**                  dataTable avec les patients                    **
        '                    et les transactions du banquier                **
        '*********************************************************************
        '*********************************************************************
        '*********************************************************************
        'créer une table depuis un dataset (plus simple pour filtrer)
        'variables contenant chaque type de transaction
        dtsLivre.Columns.Add("Nom", Type.GetType("System.String"))
        dtsLivre.Columns.Add("Chèque", Type.GetType("System.Int16"))
        dtsLivre.Columns.Add("CB", Type.GetType("System.Int16"))
        dtsLivre.Columns.Add("Virement", Type.GetType("System.Int16"))
        dtsLivre.Columns.Add("Internet", Type.GetType("System.Int16"))
        ' Only one of Caisse or Autre exists in the table, so code that reads that column by name
        ' has to follow the same AdvancedUser test.
        If (ClassVelriNix.AdvancedUser) Then
            dtsLivre.Columns.Add("Caisse", Type.GetType("System.Int16"))
        Else
            dtsLivre.Columns.Add("Autre", Type.GetType("System.Int16"))
        End If
        dtsLivre.Columns.Add("Espèces", Type.GetType("System.Int16"))
        dtsLivre.Columns.Add("CPAM", Type.GetType("System.Int16"))
        dtsLivre.Columns.Add("Total", Type.GetType("System.Int16"))
        dtsLivre.Columns.Add("Impayés", Type.GetType("System.Int16"))
        dtsLivre.Columns.Add("Vérifié", Type.GetType("System.String"))
        dtsLivre.Columns.Add("Rapprochée", Type.GetType("System.String"))


        '-Créer le dataTable
        'variables contenant chaque type de transaction 
        dtt.Columns.Add("Nom", Type.GetType("System.String"))
        dtt.Columns.Add("Date de la consultation", Type.GetType("System.String"))
        dtt.Columns.Add("Honoraires", Type.GetType("System.Int16"))
        ' This column name ends with a space, and any lookup by name must include it.
        dtt.Columns.Add("Type de Paiement ", Type.GetType("System.String"))
        dtt.Columns.Add("No de chèque", Type.GetType("System.String"))
        NomPrenomID.Columns.Add("Id", Type.GetType("System.String"))
        NomPrenomID.Columns.Add("nom Prenom", Type.GetType("System.String"))

        '***
        'Suppression de la label de Progr bar et de la progerssbar
        ToolStripProgressBar1.Visible = False
        If Not ClassVelriNix.IsPrntInstall Then TSB_GoSQL.Enabled = False
        '***
        TSB_ExportXLS.Enabled = False
        Chart1.Visible = False


        Btn_Tableau.Checked = True

        '******************************************
        '******************************************
        'code pour donner du rouge aux levé des sulfureux 
        '*****************************************
        '*****************************************
        Message.ForeColor = Color.Red
        Message.Text = ""

        '**************************
        '**************************
        'code pour la page de paramétrage des colonnes affichées

        ListeChamps.Items.Add("patientID")
        ListeChamps.Items.Add("Nom")
        ListeChamps.Items.Add("prenom")
        ListeChamps.Items.Add("TarifConsult")
        ListeChamps.Items.Add("Typepaie")
        ListeChamps.Items.Add("NumCheque")
        ListeChamps.Items.Add("CodeBanque")
        ListeChamps.Items.Add("NumCompte")
        ListeChamps.Items.Add("ProchSceance")
        ListeChamps.Items.Add("DateConsult")

        ' Indices 0 to 9 follow the order of the ten Items.Add calls above, which is also the
        ' order saveMysettings uses; adding or reordering an item shifts every index in both
        ' places.
        ListeChamps.SetItemChecked(0, My.Settings.List_Id)
        ListeChamps.SetItemChecked(1, My.Settings.List_Nom)
        ListeChamps.SetItemChecked(2, My.Settings.List_Prenom)
        ListeChamps.SetItemChecked(3, My.Settings.List_Tarif)
        ListeChamps.SetItemChecked(4, My.Settings.List_type)
        ListeChamps.SetItemChecked(5, My.Settings.List_cheque)
        ListeChamps.SetItemChecked(6, My.Settings.List_Banque)
        ListeChamps.SetItemChecked(7, My.Settings.List_Compte)
        ListeChamps.SetItemChecked(8, My.Settings.List_rem)
        ' DateConsult is always checked when the form opens, whatever was saved.
        ListeChamps.SetItemChecked(9, True)

        TSB_quibox.Text = "" 'la date de la séance sera changée par défaut

        '*******************************************
        '******************************************
        'code pour la recherche par année
        '******************************************
        '******************************************

        TSC_annee.Items.Add(langue.label(448))
        TSC_annee.Items.Add(langue.label(449))
        Choix_date1.Enabled = False
        Choix_date2.Enabled = False

        Dim strSQLquery As String
        Dim dts As DataSet
        Dim i, j, k As Integer
        Dim deja As Boolean

        '*-*-*-*-*-*-*-*-*
        'code pour remplir la combo des années
        '*-*-*-*-*-*-*
        strSQLquery = "select distinct year(DateConsult) from ConsultationNew"
        ' The query returns one column holding each distinct consultation year, and each value is
        ' appended to the combo as it comes back.
        dts = SQL.connex(strSQLquery)
        For i = 0 To dts.Tables(0).Rows.Count - 1
            TSC_annee.Items.Add(dts.Tables(0).Rows(i).Item(0))
        Next
        ' This selection is provisional; after the current year is made sure to exist, it is
        ' replaced below.
        TSC_annee.SelectedIndex = (TSC_annee.Items.Count - 1) 'le - choisit l'année en cours
        ' Here deja means "current year missing" and starts True; the loop clears it when an item
        ' equals the current year as text. If the table holds only earlier years, the year is
        ' appended and the next selection finds it.
        deja = True
        For i = 0 To (TSC_annee.Items.Count - 1)
            If (TSC_annee.Items(i) = Year(Now).ToString) Then
                deja = False
            End If
        Next
        If deja = True Then
            TSC_annee.Items.Add(Year(Now))
        End If

        ' FindStringExact matches the item text, so the current year is selected whether it came
        ' from the query or from the append above.
        TSC_annee.SelectedIndex = TSC_annee.FindStringExact(Now.Year.ToString)

        '**************GESTION DU COMBOX DES TYPES DE PAIEMENT

        strSQLquery = "select * from TypePaiement"
        dts = SQL.connex(strSQLquery)
        ' The label entry sits at index 0, which SelectedIndex = 0 below selects, so the
        ' payment-type filter starts on it.
        TSComboTypePaiement.Items.Add(langue.label(448))
        For Each table As DataTable In dts.Tables
            ' k is reset for each table and counts rows in step with the For Each, so
            ' table.Rows(k) is the same row; column 1 of each row supplies the name shown.
            k = 0
            For Each row As DataRow In table.Rows
                TSComboTypePaiement.Items.Add(table.Rows(k).Item(1))
                k = k + 1
            Next
        Next
        TSComboTypePaiement.Enabled = True
        TSComboTypePaiement.SelectedIndex = 0
        CHAMP.Visible = False

        Affichage(0)

        ' The panel is sized 5 pixels narrower here than in the resize handlers, so the first
        ' resize or splitter move changes it.
        BtnAbsent.SetBounds(0, 28, SplitContainer1.Panel1.Width - 5, SplitContainer1.Panel1.Height - 30)
        'maj 369 V5.5
        'affichage de l'année dans le splitcontainer
        Dim recupAnnee As DataSet = SQL.read_dts("select distinct year(dateconsult) from consultationNew", "annee")
        For j = 0 To (recupAnnee.Tables(0).Rows.Count - 1)
            ToolStripComboYear.Items.Add(recupAnnee.Tables(0).Rows(j).Item(0).ToString)
        Next
        ToolStripComboYear.SelectedItem = (Now.Year).ToString
        ParConsultationToolStripMenuItem.Checked = False
        ParChiffreDaffaireToolStripMenuItem.Checked = True

        If My.Settings.ExportationRemise Then
            ToolStripButton3.Visible = True
        Else
            ToolStripButton3.Visible = False
        End If
        ' GetReference is called while the tooltip is built, so the text shows the reference as it
        ' stands at load time.
        ToolStripButton3.ToolTipText = "Ouvre le dossier des remises. " + _
            "Prochaine référence utilisée : " + ClassVelriNix.GetReference()
    End Sub

    ''' <summary>
    ''' Handles both SizeChanged and Resize, so it may run twice for one resize; it is idempotent
    ''' because every bound comes from the current size. For example, an 800 by 600 form gives the
    ''' grid and chart a 780 by 490 area starting 50 pixels from the top.
    ''' </summary>
    Private Sub Ensemble_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged, Me.Resize
        Dataensemble.SetBounds(1, 50, Me.Size.Width - 20, Me.Size.Height - 110)
        Chart1.SetBounds(1, 50, Me.Size.Width - 20, Me.Size.Height - 110)
        BtnAbsent.SetBounds(3, 28, SplitContainer1.Panel1.Width, SplitContainer1.Panel1.Height - 30)
    End Sub

    ''' <summary>
    ''' Only the side panel's button depends on Panel1's size, so it is the only control resized
    ''' when the splitter moves.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        'réorganisation des graphiques lorsque la taille de la subView change
        BtnAbsent.SetBounds(3, 28, SplitContainer1.Panel1.Width, SplitContainer1.Panel1.Height - 30)
    End Sub

    Private Sub exportCompta_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Returns True only when the file was fully written; a cancelled dialog or any exception
    ''' returns False, and an exception also shows its text in two message boxes.
    ''' </summary>
    Private Function GenereQIF(unDataset As DataSet) As Boolean
        Dim strAdress As String
        Dim dtable As DataTable
        Dim drow As DataRow
        Dim strCategorie As String ' la catégorie et la sous categorie
        Dim strCompte As String ' le compte de la banque
        SFDLogTraitement.Title = "Choisir un emplacement pour enregistrer votre fichier .QIF"
        SFDLogTraitement.InitialDirectory = enigma.Decoding(My.Settings.CheminAcces)
        SFDLogTraitement.Filter = "Fichiers Qif (*.qif)|*.qif"
        SFDLogTraitement.FilterIndex = 2
        SFDLogTraitement.RestoreDirectory = True
        ' on formate les variables de catégorie et de compte pour fitter avec logiciel de compta
        If settings.GetValue_settings("SousCategorie") <> "" Then
            strCategorie = settings.GetValue_settings("Categorie") + ":" + settings.GetValue_settings("SousCategorie")
        Else
            strCategorie = settings.GetValue_settings("Categorie")
        End If
        ' With no configured bank account, the account name in the header falls back to a fixed
        ' name.
        If settings.GetValue_settings("CompteBanque") <> "" Then
            strCompte = settings.GetValue_settings("CompteBanque")
        Else
            strCompte = "VelriNix"
        End If
        If SFDLogTraitement.ShowDialog = DialogResult.OK Then
            strAdress = SFDLogTraitement.FileName
            Try
                ' False makes the writer overwrite any existing file rather than append to it, and
                ' Encoding.Default writes in the system's ANSI code page.
                Using swr As New System.IO.StreamWriter(strAdress, False, System.Text.Encoding.Default)
                    ' The header declares a bank-type list and its account, then ^ closes that
                    ' block before the transactions.
                    swr.WriteLine("!Type:Bank")
                    swr.WriteLine("L[" + strCompte + "]")
                    swr.WriteLine("^")
                    For Each dtable In unDataset.Tables
                        For Each drow In dtable.Rows
                            ' A row is skipped when its type is "Impayé" or its amount is empty or
                            ' "0"; every other row of every table becomes one record ending in ^.
                            If drow.Item(4).ToString() <> "Impayé" Then
                                If drow.Item(1).ToString() <> "" And drow.Item(1).ToString() <> "0" Then
                                    ' The date column is cut by position: characters 0 to 4 and 6
                                    ' to 9, joined by an apostrophe, so "jj/mm/aaaa" gives
                                    ' "Djj/mm'aaaa". A value shorter than ten characters makes
                                    ' Substring throw, which ends in the Catch with False and a
                                    ' partly written file.
                                    swr.WriteLine("D" + drow.Item(6).ToString().Substring(0, 5) + "'" + drow.Item(6).ToString().Substring(6, 4))
                                    ' The memo line calls GetReference once for each exported row.
                                    swr.WriteLine("M" + ClassVelriNix.GetReference())
                                    swr.WriteLine("T" + drow.Item(1).ToString())
                                    ' For cheques the N line holds the cheque number from column
                                    ' 5; for every other type it holds the payment type text
                                    ' itself.
                                    If (drow.Item(4).ToString() = "Chèque") Then
                                        swr.WriteLine("N" + drow.Item(5).ToString()) 'préciser le num du chèque 
                                    Else
                                        swr.WriteLine("N" + drow.Item(4).ToString())
                                    End If
                                    swr.WriteLine("P" + drow.Item(0).ToString())
                                    swr.WriteLine("L" + strCategorie)
                                    swr.WriteLine("^")
                                End If
                            End If
                        Next
                    Next
                    swr.Close()
                End Using

                Return True
            Catch ex As Exception
                MessageBox.Show(ex.ToString())
                MsgBox("Une erreur est survenue lors de la création du fichier .QIF", MsgBoxStyle.Critical, "Erreur lors de la création du fichier")
                Return False
            End Try
        End If
        Return False
    End Function
End Class
