''' <summary>
''' Edits one of two lookup tables, "therapie" or "diagnostic", chosen by the shared TABLENAME that
''' callers set before showing the form. On load, the whole table is bound to the grid, and the grid
''' is styled with the index hidden in column 0, the label in column 1 and, for therapie, the fee in
''' column 2. The combo is filled with "idx|label" pairs. Each row the user leaves is written back
''' at once: a row with no index is inserted and gets its new index from max(idx), and any other row
''' is updated by index. Deletion first checks that no patient or consultation still refers to the
''' index, and for therapie it can repoint those references to the combo's entry. On close, the
''' matching drop-down on the Consultations form is refilled from the table.
''' </summary>
Public Class Manage_table_therapie
    'variables globales
    Public Shared TABLENAME As String

    Private Sub Manage_table_therapie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If TABLENAME = "" Then
            Me.Dispose()
        End If
        Select Case TABLENAME
            Case "therapie"
                Me.Text = "Gestion des types d'approches"
            Case "diagnostic"
                Me.Text = "Gestion des diagnostics personnalisés"
            Case Else
                MsgBox("appel de Manage_table_therapie.vb interdite.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur VelriNix")
                Me.Close()
        End Select
        ' The loads run in this order because Initialise_DataGridView styles columns that exist
        ' only after Load_Table has bound the table; Load_Combo does not use the grid.
        Load_Table()
        Initialise_DataGridView()
        Load_Combo()
        ' Mono's DataGridView never raises RowValidated; it raises RowLeave once the edit is ended.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler DGV_therapie.RowLeave, AddressOf DGV_therapie_RowValidated1
    End Sub

    Private Sub Load_Combo()
        Dim rq As String
        Dim d As DataSet
        Select Case TABLENAME
            Case "therapie"
                rq = "select idx, label_therapie from therapie order by label_therapie ASC"
            Case "diagnostic"
                rq = "select idx, label_mydiag from diagnostic order by label_mydiag asc"
            Case Else
                rq = TABLENAME + " Inconnue."
        End Select
        Try
            d = SQL.connex(rq)
            ToolStripComboBox1.Items.Clear()
            For i = 0 To d.Tables(0).Rows.Count - 1
                ' Each entry is stored as "idx|label", e.g. "3|Relaxation", so getidx_from_combo
                ' and getitem_from_combo can split it back on "|" into 3 and "Relaxation".
                ToolStripComboBox1.Items.Add(d.Tables(0).Rows(i).Item(0).ToString + "|" + d.Tables(0).Rows(i).Item(1).ToString())
            Next i
            ' On an empty table there is no index 0, so this throws and the error is only logged,
            ' leaving the combo with nothing selected; getidx_from_combo then returns 9999.
            ToolStripComboBox1.SelectedIndex = 0
        Catch ex As Exception
            log("Erreur chargement du combo." + ex.Message)
        End Try
    End Sub

    Private Sub Manage_table_therapie_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'met à jour les listes déroulantes
        Dim rq As String
        Dim d As DataSet
        ' Refills the Consultations form's drop-down with labels only, taken from column 1 of
        ' SELECT * and sorted by label, so entries added or renamed here appear there; this block
        ' has no Try of its own, so a failing query raises out of the close event.
        If TABLENAME = "therapie" Then
            rq = "SELECT * FROM " + TABLENAME + " order by label_therapie ASC"
            d = SQL.connex(rq)
            Consultations.cbo_therapie.Items.Clear()
            For i = 0 To d.Tables(0).Rows.Count - 1
                Consultations.cbo_therapie.Items.Add(d.Tables(0).Rows(i).Item(1).ToString())
            Next i
        End If
        If TABLENAME = "diagnostic" Then
            rq = "SELECT * FROM " + TABLENAME + " order by label_mydiag ASC"
            d = SQL.connex(rq)
            Consultations.cbo_mydiag.Items.Clear()
            For i = 0 To d.Tables(0).Rows.Count - 1
                Consultations.cbo_mydiag.Items.Add(d.Tables(0).Rows(i).Item(1).ToString())
            Next i
        End If
    End Sub

    Private Sub Load_Table()
        Dim d As DataSet
        Dim r As DataRow
        Dim i As Integer
        Dim ch As String = ""

        Dim requete As String = "SELECT * FROM " + TABLENAME
        Try
            d = SQL.connex(requete)
            ' The DataTable itself becomes the grid's source, so user edits change it in memory
            ' only; nothing reaches the database until RowValidated1, save_all or the delete
            ' handler sends its own SQL. The column order of SELECT * gives the indices the rest
            ' of the class relies on: 0 is idx, 1 the label, 2 the fee for therapie.
            DGV_therapie.DataSource = d.Tables(0)

            For Each r In d.Tables(0).Rows
                For i = 0 To d.Tables(0).Columns.Count - 1
                    ch = ch + r(i).ToString + " - "
                Next i
                ch = ""
            Next
        Catch ex As Exception
            ' When the query fails, the grid keeps its earlier source, or none on the first load.
            log("Load_Table : " + ex.Message)
            MsgBox("Erreur de chargement de la table " + Manage_table_therapie.TABLENAME, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur de chargement")
        End Try
    End Sub

    ''' ---------------------------
    ''' Mets en page le datagridview
    ''' ---------------------------
    Private Sub Initialise_DataGridView()
        Dim rowscolor As New DataGridViewCellStyle
        Dim i As Integer
        With rowscolor
            .BackColor = Color.Beige
            .ForeColor = Color.Brown
            .Font = New Font("Verdana", 8)
        End With

        ' Columns(1) is reached without a check, so this needs Load_Table to have bound a table of
        ' at least two columns; otherwise the exception leaves this method uncaught.
        With DGV_therapie
            .BackColor = Color.Navy
            .ForeColor = Color.Black
            .AlternatingRowsDefaultCellStyle = rowscolor
            .Font = New Font("Verdana", 8)
            ' EditOnEnter puts a cell into edit mode as soon as it is selected, so typing changes
            ' the value straight away.
            .EditMode = DataGridViewEditMode.EditOnEnter
            .RowHeadersVisible = True
            .ColumnHeadersVisible = True
            .Columns(1).Name = Manage_table_therapie.TABLENAME
            .Columns(0).ReadOnly = True
            .Columns(0).Width = 30
            .Columns(1).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Raised
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            For i = 0 To .Columns.Count - 1
                .Columns(i).Name = .Columns(i).HeaderText
            Next
            If Manage_table_therapie.TABLENAME = "therapie" Then
                .Columns(1).HeaderText = "Type de consultation / Référentiel"
            Else
                .Columns(1).HeaderText = "Diagnostic personnalisé"
            End If
            ' The index stays in the grid, hidden and read-only, because every save and delete
            ' reads it from Cells(0).
            .Columns(0).Visible = False
        End With
    End Sub

    ''' -----------------------------------------------------------
    ''' Vérifie qu'une ligne existe dans la table avec cet index 
    ''' i.e est-ce une modification ou une création ?
    ''' -----------------------------------------------------------
    Private Function isIDXexist(ByVal idx As Integer) As Boolean
        Try
            ' A count of 0 means the row is new and any higher count means it exists; a failing
            ' query also yields False, so callers take the insert path.
            If SQL.read("select count(*) from " & TABLENAME & " where idx =" + idx.ToString) = 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' ---------------------------------------------------
    ''' Vérifie qu'aucun élément de la table ne dépend de 
    ''' l'élément à supprimer 
    ''' Renvoie vrai s'il y a une dépendance (donc si l'on
    ''' ne doit pas supprimer l'index en question)
    ''' ---------------------------------------------------
    Private Shared Function check_containte(index As Integer) As Boolean
        ' Returns True as soon as one referencing row is found: for diagnostic only
        ' PatientNew.mydiag is counted, for therapie both patientnew.therapie and
        ' consultationnew.typeconsultation. A failing count query is logged and returns False,
        ' which the delete handler reads as "no dependants"; any other TABLENAME also gives False.
        If TABLENAME = "diagnostic" Then
            Try
                If SQL.read("select count(*) from PatientNew where mydiag = " & index) = 0 Then
                    Return False
                Else
                    Return True
                End If
            Catch ex As Exception
                log("L'utilisateur a voulu supprimer un index mydiag utilisé dans la table patient. Cela a produit l'erreur inconnue : " + ex.Message)
                Return False
            End Try
        ElseIf TABLENAME = "therapie" Then
            Try
                If SQL.read("select count(*) from patientnew where therapie = " & index) > 0 Then
                    Return True
                End If
                If SQL.read("select count(*) from consultationnew where typeconsultation = " & index) > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                log("L'utilisateur a voulu supprimer un index therapie utilisé dans la table patient ou consultation. Cela a produit l'erreur inconnue : " + ex.Message)
                Return False
            End Try
        Else
            'Pas d'autres tables à tester. 
        End If
        Return False
    End Function

    Private Function update_(ByVal ligne As Integer) As Boolean
        Dim rq As String = ""

        Try
            Select Case Manage_table_therapie.TABLENAME
                Case "therapie"
                    ' Single quotes in the label are doubled so it stays inside the SQL literal,
                    ' e.g. l'eau becomes 'l''eau'; the fee goes through StringToInteger and is
                    ' sent quoted, and the row is matched by the hidden idx in Cells(0).
                    rq = "UPDATE " + Manage_table_therapie.TABLENAME + " SET label_therapie ='" + DGV_therapie.Rows(ligne).Cells(1).Value.ToString.Replace("'", "''") + "', honoraires =" + "'" + StringToInteger(DGV_therapie.Rows(ligne).Cells(2).Value.ToString).ToString + "'" + " WHERE idx =" + DGV_therapie.Rows(ligne).Cells(0).Value.ToString
                Case "diagnostic"
                    rq = "UPDATE " + TABLENAME + " SET label_mydiag ='" + DGV_therapie.Rows(ligne).Cells(1).Value.ToString.Replace("'", "''") + "' WHERE idx =" + DGV_therapie.Rows(ligne).Cells(0).Value.ToString
                Case Else
                    rq = TABLENAME + " Inconnue."
            End Select
            SQL.connex_Action(rq)
            ' True only means connex_Action returned without throwing; on failure the query text
            ' is logged.
            Return True
        Catch ex As Exception
            log("Update_base, erreur requete " + rq)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' honoraires defaults to 0; the diagnostic branch has no fee column and ignores it, while
    ''' therapie writes it unquoted as an integer.
    ''' </summary>
    Private Function Insert_(ByVal label As String, Optional ByVal honoraires As Integer = 0) As Boolean
        Dim rq As String = ""
        Try
            Select Case Manage_table_therapie.TABLENAME
                Case "therapie"
                    ' Quotes in the label are doubled as in update_.
                    rq = "INSERT INTO " + TABLENAME + " (label_therapie, honoraires) VALUES ('" + label.Replace("'", "''") + "'," + honoraires.ToString + ")"
                Case "diagnostic"
                    rq = "INSERT INTO " + TABLENAME + " (label_mydiag) VALUES ('" + label.Replace("'", "''") + "')"
                Case Else
                    rq = TABLENAME + " Inconnue."
            End Select
            SQL.connex_Action(rq)
            Return True
        Catch ex As Exception
            log("Insert_base, erreur requete " + rq)
            Return False
        End Try
    End Function

    Private Function delete_(ByVal idx As Integer) As Boolean
        Dim rq As String = ""
        Try
            Select Case Manage_table_therapie.TABLENAME
                Case "therapie"
                    ' idx is an Integer, so the statement text holds only its digits.
                    rq = "DELETE FROM therapie where idx=" & idx
                Case "diagnostic"
                    rq = "DELETE FROM diagnostic where idx=" & idx
                Case Else
                    rq = TABLENAME + " Inconnue."
            End Select
            SQL.connex_Action(rq)
            Return True
        Catch ex As Exception
            log("Delete_base, erreur requete " + rq)
            Return False
        End Try
    End Function

    Private Function save_all() As Boolean
        Dim idx As Integer
        Dim ok As Boolean = True
        Try
            ' Rows.Count - 2 stops before the grid's last row, the empty row kept for typing a new
            ' entry.
            For i = 0 To DGV_therapie.Rows.Count - 2
                Try
                    idx = DGV_therapie.Rows(i).Cells(0).Value
                Catch ex As Exception
                    ' A new row's index cell holds DBNull, which cannot become an Integer, so idx
                    ' falls back to 99999; unless a row with that index exists, isIDXexist returns
                    ' False and the row is inserted.
                    idx = "99999"
                End Try
                If isIDXexist(idx) Then
                    ' A failed row sets ok to False, but the loop goes on, so the other rows are
                    ' still saved.
                    If Not update_(i) Then ok = False
                Else
                    ' ColumnCount 3 marks the therapie layout with its fee column; diagnostic rows
                    ' are inserted with fee 0, which Insert_ ignores for that table.
                    If Not Insert_(DGV_therapie.Rows(i).Cells(1).Value.ToString, If(DGV_therapie.ColumnCount = 3, StringToInteger(DGV_therapie.Rows(i).Cells(2).Value.ToString), 0)) Then ok = False
                End If
            Next i
            Return ok
        Catch ex As Exception
            log("Erreur ! Table Management : " + ex.Message)
            MsgBox("La table n'a pas été mise à jour.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur lors de la mise à jour")
            Return False
        End Try
    End Function

    Private Sub ToolStripButton_Actualier_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Actualier.Click
        ' Same sequence as on load; rebinding a fresh DataTable also drops grid edits not yet
        ' written to the database.
        Load_Table()
        Initialise_DataGridView()
        Load_Combo()
    End Sub
    Private Sub ToolStrip_Saveall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Runs save_all over the whole grid and reports the outcome; details of failed rows are in
        ' the log written by update_ and Insert_.
        If save_all() = True Then
            MsgBox("Les modifications ont été enregistrées.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Enregistrement effectué")
        Else
            MsgBox("Vos mises à jour n'ont pas été enregistrées. Consultez le rapport d'erreur.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Echec de l'enregistrement")
        End If
    End Sub

    ''' <summary>
    ''' Returns the label part of the selected "idx|label" entry, or "Erreur" when nothing is
    ''' selected.
    ''' </summary>
    Private Function getitem_from_combo() As String
        Try
            Dim chaine As String = ToolStripComboBox1.SelectedItem.ToString
            Dim tabtest() As String = chaine.Split("|")
            Return tabtest(1) 'label_therapie selectionné
        Catch ex As Exception
            Return "Erreur"
        End Try
    End Function
    ''' <summary>
    ''' Returns the index part, converted to Integer, or 9999 when nothing is selected or the text
    ''' is not a number; the delete handler treats 9999 as "no replacement chosen".
    ''' </summary>
    Private Function getidx_from_combo() As Integer
        Try
            Dim chaine As String = ToolStripComboBox1.SelectedItem.ToString
            Dim tabtest() As String = chaine.Split("|")
            Return tabtest(0) 'idx selectionné
        Catch ex As Exception
            Return 9999
        End Try
    End Function

    Private Sub SupprimerToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SupprimerToolStripMenuItem1.Click
        Try
            'Récupération de l'index à supprimer.
            Dim indexASupprimer As Integer = DGV_therapie.CurrentRow.Cells(0).Value
            Dim value As String = DGV_therapie.CurrentRow.Cells(1).Value
            'On vérifie avant de supprimer que cet index ne provoquera pas d'erreur de traçabilité. 
            If check_containte(indexASupprimer) = False Then 'aucun élément dans la tabl dépendant de l'index à supprimer
                ' The grid row is removed before delete_ runs, so if the delete fails, the row is
                ' gone from the grid but still in the table until Actualiser reloads it.
                DGV_therapie.Rows.Remove(DGV_therapie.CurrentRow)
                If delete_(indexASupprimer) = True Then
                    MsgBox("L'enregistrement a été supprimé.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Suppression confirmée")
                Else
                    MsgBox("L'enregistrement n'a pas pu être supprimé. Consultez le rapport d'erreur.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Echec de la suppression")
                End If
                Exit Sub
            Else
                ' Only therapie offers to repoint the references; a used diagnostic entry is
                ' simply refused.
                If TABLENAME = "therapie" Then
                    If MsgBox("Cet item ne peut pas être supprimé car il est utilisé." + vbCrLf + "Souhaitez vous remplacer " + "[" + value + "]" + " par [" + getitem_from_combo() + "]" + " dans votre base de données " + _
                              "(cela permettra ensuite de supprimer cette référence puisqu'elle ne sera plus utilisée) ?", MsgBoxStyle.OkCancel, "Suppression") = MsgBoxResult.Ok Then
                        ' Both referencing tables are repointed to the entry selected in the
                        ' combo, and the old entry itself is not deleted here. After this,
                        ' check_containte returns False, so a second Supprimer removes it. With no
                        ' entry selected in the combo, or the same entry, nothing is changed.
                        If getidx_from_combo() = 9999 Or getidx_from_combo() = indexASupprimer Then
                            MsgBox("Aucune modification n'a été faite.", MsgBoxStyle.Exclamation, "Echec de la suppression")
                            Exit Sub
                        End If
                        SQL.connex_Action("update patientnew set therapie=" + getidx_from_combo().ToString + " where therapie = " + indexASupprimer.ToString)
                        ' If this second update throws, the first has already been applied to
                        ' patientnew and the error only reaches the log through the outer Catch.
                        SQL.connex_Action("update consultationnew set typeconsultation=" + getidx_from_combo().ToString + " where typeconsultation=" + indexASupprimer.ToString)
                        MsgBox("La mise à jour a été effectuée, vous pouvez désormais supprimer cet item.", MsgBoxStyle.Information, "Remplacement réussi")
                    Else
                        MsgBox("Aucune modification n'a été faite.", MsgBoxStyle.Exclamation, "Echec de la suppression")
                    End If
                Else
                    MsgBox("L'item ne peut pas être supprimé car il est utilisé.", MsgBoxStyle.Critical, "Echec de la suppression")
                End If
            End If
        Catch ex As Exception
            log("[Manage_Table_Therapie/suppression] Erreur : " + ex.Message)
        End Try
    End Sub

    Private Sub DGV_therapie_DataError1(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGV_therapie.DataError
        ' Handling DataError replaces the grid's default error dialog, for instance when letters
        ' are typed into the numeric fee column.
        MsgBox("Veuillez respecter le format des données.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erreur de saisie")
    End Sub

    ''' <summary>
    ''' Saves one row as the user leaves it. A DBNull index marks a row not yet in the table: it is
    ''' inserted only when its label, and for therapie its fee, are filled. The cell then receives
    ''' max(idx), so leaving the row again updates it instead of inserting a second copy; e.g. after
    ''' an insert into a table whose highest idx was 12, the cell becomes 13.
    ''' </summary>
    Private Sub DGV_therapie_RowValidated1(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_therapie.RowValidated
        Dim idx As Integer = 0
        Try
            If DGV_therapie.Rows(e.RowIndex).Cells(0).Value Is DBNull.Value Then 'c'est l'index => nouvel item
                If DGV_therapie.ColumnCount = 3 Then
                    If Not DGV_therapie.Rows(e.RowIndex).Cells(1).Value Is DBNull.Value And Not DGV_therapie.Rows(e.RowIndex).Cells(2).Value Is DBNull.Value Then ' si un Insert possible (colonnes remplies)
                        ' CInt on the fee text throws for input such as "abc"; the error is caught
                        ' below and only logged, and nothing is inserted.
                        If Insert_(DGV_therapie.Rows(e.RowIndex).Cells(1).Value.ToString, CInt(DGV_therapie.Rows(e.RowIndex).Cells(2).Value.ToString)) Then DGV_therapie.Rows(e.RowIndex).Cells(0).Value = CInt(SQL.read("select max(idx) from " & TABLENAME))
                    Else
                        MsgBox("Vous devez remplir tous les champs", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Echec de la création d'un nouvel item")
                    End If
                Else
                    If Not DGV_therapie.Rows(e.RowIndex).Cells(1).Value Is DBNull.Value Then ' si un Insert possible (colonne remplie >1 )
                        If Insert_(DGV_therapie.Rows(e.RowIndex).Cells(1).Value.ToString) Then DGV_therapie.Rows(e.RowIndex).Cells(0).Value = CInt(SQL.read("select max(idx) from " & TABLENAME))
                    Else
                        MsgBox("Vous devez remplir tous les champs", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Echec de la création d'un nouvel item")
                    End If
                End If
            Else
                idx = CInt(DGV_therapie.Rows(e.RowIndex).Cells(0).Value)
                ' An index of 0 is skipped; a non-zero index that isIDXexist cannot find is
                ' reported instead of being inserted again. The result of update_ is not checked
                ' here, so its failures only reach the log.
                If idx <> 0 Then
                    If isIDXexist(idx) Then
                        update_(e.RowIndex)
                    Else
                        MsgBox("L'insertion n'a pas été effectuée.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Echec de la création d'un nouvel item")
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            log("Erreur RowLeave : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the help file named in the settings at the keyword index entry "liste".
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        'Aide ligne
        System.Windows.Forms.Help.ShowHelp(Me, My.Settings.helpfile, System.Windows.Forms.HelpNavigator.KeywordIndex, "liste")
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs)
        ' Same save-and-report as ToolStrip_Saveall_Click.
        If save_all() = True Then
            MsgBox("Les modifications ont été enregistrées.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Enregistrement effectué")
        Else
            MsgBox("Vos mises à jour n'ont pas été enregistrées. Consultez le rapport d'erreur.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Echec de l'enregistrement")
        End If
    End Sub

    Private Sub ToolStripButton_YouTubeFormation_Click(sender As Object, e As EventArgs) Handles ToolStripButton_YouTubeFormation.Click
        Formation_YouTube(_Formation_gestionTypeApproche)
    End Sub
End Class
