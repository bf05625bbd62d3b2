' A Windows form for picking up to three diagnosis codes for the current consultation, from a tree
' of nodes read through CryptageDSM4.SQL_Decrypt. On load it reads the three keys from the
' Consultations form's labels and shows each key's code and label. Slots 1 and 2 hold the
' principal diagnoses and slot 3 the secondary one. Selecting a tree leaf loads that diagnosis
' into the text boxes, and single-clicking a slot label highlights it in aquamarine;
' Refresh_Buttons derives the Add/Modify/Delete states from those two inputs. Closing writes the
' keys back to Consultations and calls its Affichediag.
Imports System.Data
Imports System.Windows.Forms
Imports System.Collections
Public Class frmDSM4

    ''' <summary>
    ''' Shared working data set and table, replaced by AfficheTreeView, AfterSelect and
    ''' DeveloppeDiag; dtt must hold Tbl_Noeuds while the recursive tree build runs.
    ''' </summary>
    Public dts As DataSet              ' data set 
    Public dtt As DataTable            ' data table
    Public r As DataRow             ' Row
    ''' <summary>
    ''' Result of the latest DataTable.Select, overwritten by every search including each recursive
    ''' call.
    ''' </summary>
    Public foundRows As DataRow()   'recherches
    ''' <summary>
    ''' Output of DisplayDetails: callers read CodeDSM and CodeDiag right after the call, before the
    ''' next lookup overwrites them.
    ''' </summary>
    Public CodeDSM As String
    Public CodeDiag As String
    ''' <summary>
    ''' Set by Add, Modify and Delete and cleared by the close button; the Closing handler prompts
    ''' only while it is True.
    ''' </summary>
    Public Modified As Boolean = False

    ''' <summary>
    ''' Builds the tree first, then fills the three slots from the keys held on the Consultations
    ''' form; any exception in this sequence disables the tree.
    ''' </summary>
    Private Sub frmDSM4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim h As Size
        Try

            h.Width = 1000
            h.Height = 700
            Me.Size = h

            AfficheTreeView()

            txtCode.ResetText()
            txtDiag.ResetText()
            txtAxe.ResetText()
            txtCle.ResetText()

            ' Slot 1 and 2 keys come from the main and sub diagnosis labels, slot 3 from the
            ' personality label.
            lblCle1.Text = Consultations.lblMainDiag.Text
            lblCle2.Text = Consultations.lblSubDiag.Text
            lblCle3.Text = Consultations.lblPersonnalite.Text

            lblCode1.BackColor = Color.White
            lblDiag1.BackColor = Color.White
            lblCode2.BackColor = Color.White
            lblDiag2.BackColor = Color.White
            lblCode3.BackColor = Color.White
            lblDiag3.BackColor = Color.White

            btnAjouter.Enabled = False
            btnModifier.Enabled = False
            btnSupprimer.Enabled = False

            lblCle1.Text = lblCle1.Text.Trim
            lblCle2.Text = lblCle2.Text.Trim
            lblCle3.Text = lblCle3.Text.Trim

            ' "NS" and "NC" are treated like an empty slot, so no lookup is done and the slot
            ' label stays disabled.
            If lblCle1.Text = "NS" Or lblCle1.Text = "NC" Then lblCle1.Text = ""
            If lblCle2.Text = "NS" Or lblCle2.Text = "NC" Then lblCle2.Text = ""
            If lblCle3.Text = "NS" Or lblCle3.Text = "NC" Then lblCle3.Text = ""


            ' CInt throws on a non-numeric key; the Catch below then disables the tree.
            If lblCle1.Text <> "" Then
                DisplayDetails(CInt(lblCle1.Text))
                lblCode1.Text = CodeDSM
                lblDiag1.Text = CodeDiag
            Else
                lblDiag1.Enabled = False
            End If

            If lblCle2.Text <> "" Then
                DisplayDetails(CInt(lblCle2.Text))
                lblCode2.Text = CodeDSM
                lblDiag2.Text = CodeDiag
            Else
                lblDiag2.Enabled = False
            End If

            If lblCle3.Text <> "" Then
                DisplayDetails(CInt(lblCle3.Text))
                lblCode3.Text = CodeDSM
                lblDiag3.Text = CodeDiag
            Else
                lblDiag3.Enabled = False
            End If


        Catch ex As Exception
            ' Reached if the node query, tree build or a key conversion fails, leaving the form
            ' without a usable tree.
            TreeView.Enabled = False
        End Try


    End Sub

    ''' <summary>
    ''' Looks up one diagnosis by its Cle_Code and stores its code and label in CodeDSM and CodeDiag
    ''' from columns 0 and 1 of the first returned row.
    ''' </summary>
    Private Sub DisplayDetails(code As Integer)
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim r_SQL As String
        r_SQL = "SELECT Tbl_Diagnostics.Code_DSM4, Tbl_Diagnostics.Diagnostic FROM Tbl_Diagnostics WHERE Tbl_Diagnostics.Cle_Code=" & code
        Try
            ds = CryptageDSM4.SQL_Decrypt(r_SQL)
            dt = ds.Tables(0)
            CodeDSM = dt.Rows(0)(0).ToString
            CodeDiag = dt.Rows(0)(1).ToString
        Catch exp As Exception
            ' An unknown key (no row) or any query failure yields two empty strings, so the caller
            ' shows a blank slot instead of failing.
            CodeDSM = ""
            CodeDiag = ""
        End Try
    End Sub


    ''' <summary>
    ''' procedure de création de l'arborescence 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AfficheTreeView()
        Dim SqlStr As String
        Dim textDB_ID_NoeudParent As String
        Dim noeudparent As TreeNode
        Dim DB_ID_Noeud As String
        Dim DB_Intitule As String

        dts = New DataSet
        dtt = New DataTable

        ' Loads every node once; children are then found in memory with dtt.Select rather than by
        ' further queries.
        SqlStr = "Select * from Tbl_Noeuds order by ID_Noeud"

        dts = CryptageDSM4.SQL_Decrypt(SqlStr)
        dtt = dts.Tables(0)
        TreeView.Nodes.Clear()

        ' Root nodes are the rows whose ID_NoeudParent is the literal "0_"; each becomes a
        ' top-level node keyed by ID_Noeud and is then filled recursively.
        textDB_ID_NoeudParent = "0_"
        Dim strNodeParentSelect As String
        strNodeParentSelect = "ID_NoeudParent = '" & textDB_ID_NoeudParent & "'"

        foundRows = dtt.Select(strNodeParentSelect)

        For Each row As DataRow In foundRows
            DB_ID_Noeud = row.Item("ID_Noeud").ToString()
            DB_Intitule = row.Item("Nom_Noeud").ToString()

            noeudparent = TreeView.Nodes.Add(DB_ID_Noeud, DB_Intitule, 0, 0)
            Affiche_Noeuds_Enfants(DB_ID_Noeud, noeudparent)
        Next row

    End Sub

    ''' <summary>
    ''' Adds under noeud_Parent every row whose ID_NoeudParent equals id_NoeudParent, then recurses
    ''' into each new node, so the whole subtree is built depth-first.
    ''' </summary>
    Private Sub Affiche_Noeuds_Enfants(ByVal id_NoeudParent As String, ByVal noeud_Parent As TreeNode)
        Dim DB_ID_Noeud As String
        Dim DB_Intitule As String

        Dim noeud As TreeNode
        Dim strNodeParentSelect As String
        strNodeParentSelect = "ID_NoeudParent = '" & id_NoeudParent & "'"
        foundRows = dtt.Select(strNodeParentSelect)

        ' For Each evaluates foundRows once, so the recursive call reassigning the field does not
        ' disturb this loop.
        For Each row As DataRow In foundRows
            DB_ID_Noeud = row.Item("ID_Noeud").ToString()
            DB_Intitule = row.Item("Nom_Noeud").ToString()

            noeud = noeud_Parent.Nodes.Add(DB_ID_Noeud, DB_Intitule, 0, 0)

            ' A numeric Cle_Code marks a diagnosis leaf; image 2 is the flag that the expand,
            ' collapse and select handlers test.
            If IsNumeric(row.Item("Cle_Code")) Then
                noeud.ImageIndex = 2
                noeud.SelectedImageIndex = 2
            End If

            Affiche_Noeuds_Enfants(DB_ID_Noeud, noeud)
        Next row
    End Sub

    ''' <summary>
    ''' Non-diagnosis nodes switch to image 1 when expanded; diagnosis nodes keep image 2.
    ''' </summary>
    Private Sub TreeView_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterExpand

        If e.Node.SelectedImageIndex = 2 Then
        Else
            e.Node.ImageIndex = 1
            e.Node.SelectedImageIndex = 1
        End If

    End Sub

    ''' <summary>
    ''' Restores image 0 on collapse, again leaving diagnosis nodes (image 2) unchanged.
    ''' </summary>
    Private Sub TreeView_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterCollapse

        If e.Node.SelectedImageIndex = 2 Then
        Else
            e.Node.ImageIndex = 0
            e.Node.SelectedImageIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Clears the four detail boxes on every selection and fills them only for diagnosis leaves, so
    ''' selecting a folder node leaves txtAxe empty and Refresh_Buttons disables all three buttons.
    ''' </summary>
    Private Sub TreeView_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterSelect

        Dim SqlStr As String
        Dim strAxe As String
        dts = New DataSet
        dtt = New DataTable
        txtAxe.ResetText()
        txtCle.ResetText()
        txtCode.ResetText()
        txtDiag.ResetText()


        If e.Node.SelectedImageIndex = 2 Then
            strAxe = TreeView.SelectedNode.FullPath
            ' The axis is the character at index 4 of the full path; for example a path starting
            ' "Axe 2\" gives "2". Refresh_Buttons handles "1", "2" and "T".
            txtAxe.Text = strAxe.Substring(4, 1)

            ' Joins the selected node to its diagnosis row; the node key is wrapped in double
            ' quotes with any embedded quote doubled.
            SqlStr = "SELECT Tbl_Diagnostics.Cle_Code, Tbl_Diagnostics.Code_DSM4, Tbl_Diagnostics.Diagnostic, Tbl_Diagnostics.Notes, Tbl_Diagnostics.Descriptif FROM Tbl_Noeuds INNER JOIN Tbl_Diagnostics ON Tbl_Noeuds.Cle_Code" _
                & " = Tbl_Diagnostics.Cle_Code WHERE (((Tbl_Noeuds.ID_Noeud)=" & """" & e.Node.Name.Replace("""", """""") & """" & "))"

            dts = CryptageDSM4.SQL_Decrypt(SqlStr)

            dtt = dts.Tables(0)

            txtCle.Text = dtt.Rows(0)("Cle_Code").ToString
            txtCode.Text = dtt.Rows(0)("Code_DSM4").ToString
            txtDiag.Text = dtt.Rows(0)("Diagnostic").ToString
        End If

        Refresh_Buttons()

    End Sub

    ''' <summary>
    ''' Recomputes the three buttons from the selected axis, the selected key (txtCle) and which
    ''' slot label, if any, is highlighted in aquamarine.
    ''' </summary>
    Private Sub Refresh_Buttons()
        btnAjouter.Enabled = False
        btnModifier.Enabled = False
        btnSupprimer.Enabled = False


        ' Add needs no highlighted slot. Axis 1 also needs slot 2 free and a key different from
        ' slot 1; for example slot 1 = "12" and a selected key of "12" keeps Add disabled. Axes 2
        ' and T need slot 3 free.
        Select Case txtAxe.Text
            Case "1"
                If lblCle2.Text = "" And lblCle1.Text <> txtCle.Text Then
                    If lblDiag1.BackColor = Color.White And lblDiag2.BackColor = Color.White And lblDiag3.BackColor = Color.White Then
                        btnAjouter.Enabled = True
                    End If
                End If
            Case "2"
                If lblCle3.Text = "" Then
                    If lblDiag1.BackColor = Color.White And lblDiag2.BackColor = Color.White And lblDiag3.BackColor = Color.White Then
                        btnAjouter.Enabled = True
                    End If
                End If
            Case "T"
                If lblCle3.Text = "" Then
                    If lblDiag1.BackColor = Color.White And lblDiag2.BackColor = Color.White And lblDiag3.BackColor = Color.White Then
                        btnAjouter.Enabled = True
                    End If
                End If
        End Select

        ' Modify on axis 1 needs slot 1 or 2 highlighted. With slot 2 empty it only requires a key
        ' different from slot 1; with slot 2 filled the key must match neither slot. Axes 2 and T
        ' need slot 3 highlighted and a different key.
        Select Case txtAxe.Text
            Case "1"
                If lblDiag1.BackColor = Color.Aquamarine Or lblDiag2.BackColor = Color.Aquamarine Then
                    If lblCle2.Text = "" Then
                        If lblCle1.Text <> txtCle.Text Then
                            btnModifier.Enabled = True
                        End If
                    Else
                        If lblCle1.Text = txtCle.Text Or lblCle2.Text = txtCle.Text Then
                            btnModifier.Enabled = False
                        Else
                            btnModifier.Enabled = True
                        End If
                    End If
                End If

            Case "2"
                If lblDiag3.BackColor = Color.Aquamarine And lblCle3.Text <> txtCle.Text Then btnModifier.Enabled = True
            Case "T"
                If lblDiag3.BackColor = Color.Aquamarine And lblCle3.Text <> txtCle.Text Then btnModifier.Enabled = True
        End Select

        ' Delete only needs some slot highlighted; btnSupprimer works out which one.
        If lblDiag1.BackColor = Color.Aquamarine Or lblDiag2.BackColor = Color.Aquamarine Or lblDiag3.BackColor = Color.Aquamarine Then
            btnSupprimer.Enabled = True
        End If


        ' A slot label stays clickable only while it holds a key.
        lblDiag1.Enabled = False
        lblDiag2.Enabled = False
        lblDiag3.Enabled = False

        If lblCle1.Text <> "" Then lblDiag1.Enabled = True
        If lblCle2.Text <> "" Then lblDiag2.Enabled = True
        If lblCle3.Text <> "" Then lblDiag3.Enabled = True
    End Sub

    ''' <summary>
    ''' Double-clicking a filled slot selects its node in the tree (which refills the detail boxes
    ''' via AfterSelect) and then drops the slot's highlight.
    ''' </summary>
    Private Sub lblDiag1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDiag1.DoubleClick

        DeveloppeDiag(lblCle1.Text)

        lblCode1.BackColor = Color.White
        lblDiag1.BackColor = Color.White
    End Sub

    Private Sub lblDiag2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDiag2.DoubleClick

        DeveloppeDiag(lblCle2.Text)

        lblCode2.BackColor = Color.White
        lblDiag2.BackColor = Color.White

    End Sub

    Private Sub lblDiag3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDiag3.DoubleClick

        DeveloppeDiag(lblCle3.Text)

        lblCode3.BackColor = Color.White
        lblDiag3.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Finds the tree node for a diagnosis key by climbing parent links in Tbl_Noeuds up to the
    ''' "0_" root, then walking down the TreeView by node keys to select it.
    ''' </summary>
    Private Sub DeveloppeDiag(ByVal cle_Diag As String)

        Dim DB_ID_Noeud As String = Nothing
        Dim DB_ID_NoeudParent As String = Nothing
        Dim AutreNoeud As New TreeNode
        Dim ListeNoeuds As New ArrayList
        Dim strNodeParentSelect As String
        Dim SqlStr As String

        ' Reloaded because AfterSelect leaves dtt holding the diagnosis join rather than
        ' Tbl_Noeuds.
        dts = New DataSet
        dtt = New DataTable

        SqlStr = "Select * from Tbl_Noeuds order by ID_Noeud"

        dts = CryptageDSM4.SQL_Decrypt(SqlStr)
        dtt = dts.Tables(0)

        ' cle_Diag is inserted unquoted, so it is compared as a number against Cle_Code.
        strNodeParentSelect = "Cle_Code = " & cle_Diag
        foundRows = dtt.Select(strNodeParentSelect)

        DB_ID_Noeud = foundRows(0).Item("ID_Noeud").ToString()
        DB_ID_NoeudParent = foundRows(0).Item("ID_NoeudParent").ToString()
        ListeNoeuds.Add(DB_ID_Noeud)

        ' Each pass looks up the current parent by ID, records it, and moves to that row's parent
        ' until the root marker "0_" is reached.
        While DB_ID_NoeudParent <> "0_"

            strNodeParentSelect = "ID_Noeud = " & "'" & DB_ID_NoeudParent & "'"
            foundRows = dtt.Select(strNodeParentSelect)

            DB_ID_Noeud = foundRows(0).Item("ID_Noeud").ToString()
            DB_ID_NoeudParent = foundRows(0).Item("ID_NoeudParent").ToString()
            ListeNoeuds.Add(DB_ID_Noeud)
        End While

        ' The path is collected leaf-first; sorting must put the IDs in root-to-leaf order for the
        ' key-based descent below.
        ListeNoeuds.Sort()

        ' The first three levels are always descended; a count of 4 to 7 adds the remaining levels
        ' in the Select Case.
        AutreNoeud = TreeView.Nodes(ListeNoeuds(0).ToString).Nodes(ListeNoeuds(1).ToString).Nodes(ListeNoeuds(2).ToString)

        Select Case ListeNoeuds.Count
            Case 4
                AutreNoeud = AutreNoeud.Nodes(ListeNoeuds(3).ToString)
            Case 5
                AutreNoeud = AutreNoeud.Nodes(ListeNoeuds(3).ToString).Nodes(ListeNoeuds(4).ToString)
            Case 6
                AutreNoeud = AutreNoeud.Nodes(ListeNoeuds(3).ToString).Nodes(ListeNoeuds(4).ToString).Nodes(ListeNoeuds(5).ToString)
            Case 7
                AutreNoeud = AutreNoeud.Nodes(ListeNoeuds(3).ToString).Nodes(ListeNoeuds(4).ToString).Nodes(ListeNoeuds(5).ToString).Nodes(ListeNoeuds(6).ToString)
        End Select

        AutreNoeud.EnsureVisible()
        TreeView.Focus()

        ' Setting SelectedNode raises AfterSelect, which loads the diagnosis details and refreshes
        ' the buttons.
        TreeView.SelectedNode = AutreNoeud

    End Sub

    Private Sub frmDSM4_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Dim i As Integer = Me.Width
        Dim j As Integer = Me.Height
        lblCode1.Visible = False
        lblCode2.Visible = False
        lblCode3.Visible = False

    End Sub

    Private Sub TxtDescriptif_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        MsgBox("Vous ne pouvez pas modifier ce texte", MsgBoxStyle.Information)

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)
        System.Windows.Forms.Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "Diagnostic")
    End Sub

    ''' <summary>
    ''' Copies the selected diagnosis into a slot chosen by axis and marks the form as modified.
    ''' </summary>
    Private Sub btnAjouter_Click_1(sender As Object, e As EventArgs) Handles btnAjouter.Click
        Select Case txtAxe.Text
            Case "1"
                ' Axis 1 fills slot 1 when free, otherwise slot 2; Refresh_Buttons only enables
                ' Add on axis 1 while slot 2 is free.
                If lblCle1.Text = "" Then
                    lblCle1.Text = txtCle.Text
                    lblCode1.Text = txtCode.Text
                    lblDiag1.Text = txtDiag.Text
                Else
                    lblCle2.Text = txtCle.Text
                    lblCode2.Text = txtCode.Text
                    lblDiag2.Text = txtDiag.Text
                End If

            ' Axes 2 and T both write to slot 3.
            Case "2"
                lblCle3.Text = txtCle.Text
                lblCode3.Text = txtCode.Text
                lblDiag3.Text = txtDiag.Text

            Case "T"
                lblCle3.Text = txtCle.Text
                lblCode3.Text = txtCode.Text
                lblDiag3.Text = txtDiag.Text
        End Select
        Modified = True
        TreeView.Focus()
        Refresh_Buttons()

    End Sub

    ''' <summary>
    ''' Replaces the highlighted slot with the selected diagnosis after a Yes/No prompt that
    ''' defaults to No; the highlight is cleared whether or not the user confirms.
    ''' </summary>
    Private Sub btnModifier_Click_1(sender As Object, e As EventArgs) Handles btnModifier.Click
        Dim result As DialogResult
        Select Case txtAxe.Text
            Case "1"
                ' The code label's colour is tested; the click handlers always give the code and
                ' label of a slot the same colour.
                If lblCode1.BackColor = Color.Aquamarine Then
                    result = MessageBox.Show("Souhaitez-vous modifier le premier diagnostic principal ?", "Modifier", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                    If result = Windows.Forms.DialogResult.Yes Then
                        lblCle1.Text = txtCle.Text
                        lblCode1.Text = txtCode.Text
                        lblDiag1.Text = txtDiag.Text

                    End If

                    lblCode1.BackColor = Color.White
                    lblDiag1.BackColor = Color.White

                ElseIf lblCode2.BackColor = Color.Aquamarine Then
                    result = MessageBox.Show("Souhaitez-vous modifier le second diagnostic principal ?", "Modifier", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                    If result = Windows.Forms.DialogResult.Yes Then
                        lblCle2.Text = txtCle.Text
                        lblCode2.Text = txtCode.Text
                        lblDiag2.Text = txtDiag.Text

                    End If

                    lblCode2.BackColor = Color.White
                    lblDiag2.BackColor = Color.White
                End If
            Case "2"
                result = MessageBox.Show("Souhaitez-vous modifier le diagnostic secondaire ?", "Modifier", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                If result = Windows.Forms.DialogResult.Yes Then
                    lblCle3.Text = txtCle.Text
                    lblCode3.Text = txtCode.Text
                    lblDiag3.Text = txtDiag.Text

                End If

                lblCode3.BackColor = Color.White
                lblDiag3.BackColor = Color.White
            Case "T"
                result = MessageBox.Show("Souhaitez-vous modifier le diagnostic secondaire ?", "Modifier", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                If result = Windows.Forms.DialogResult.Yes Then
                    lblCle3.Text = txtCle.Text
                    lblCode3.Text = txtCode.Text
                    lblDiag3.Text = txtDiag.Text
                End If
                lblCode3.BackColor = Color.White
                lblDiag3.BackColor = Color.White
        End Select
        Modified = True
        TreeView.Focus()
        Refresh_Buttons()
    End Sub

    ''' <summary>
    ''' Deletes one slot after confirmation, chosen from the highlight or, when nothing is
    ''' highlighted, from which slots are filled.
    ''' </summary>
    Private Sub btnSupprimer_Click_1(sender As Object, e As EventArgs) Handles btnSupprimer.Click
        Dim result As DialogResult
        If lblCle1.Text <> "" Then

        End If

        ' Slot 1 is chosen when highlighted or when it is the only filled slot; it is highlighted
        ' during the prompt so the user sees which one will go.
        If lblDiag1.BackColor = Color.Aquamarine Or (lblCle1.Text <> "" And lblCle2.Text = "" And lblCle3.Text = "") Then
            lblCode1.BackColor = Color.Aquamarine
            lblDiag1.BackColor = Color.Aquamarine

            result = MessageBox.Show("Souhaitez-vous supprimer le premier diagnostic principal ?", "Supprimer", _
              MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.Yes Then
                ' Deleting slot 1 moves slot 2 up into it; for example keys "12" and "40" become
                ' "40" and empty, keeping the principal diagnoses packed from slot 1.
                lblCle1.Text = lblCle2.Text
                lblCode1.Text = lblCode2.Text
                lblDiag1.Text = lblDiag2.Text

                lblCle2.ResetText()
                lblCode2.ResetText()
                lblDiag2.ResetText()
            End If

            lblCode1.BackColor = Color.White
            lblDiag1.BackColor = Color.White
        ElseIf lblDiag2.BackColor = Color.Aquamarine Then
            result = MessageBox.Show("Souhaitez-vous supprimer le second diagnostic principal ?", "Supprimer", _
              MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.Yes Then
                lblCle2.ResetText()
                lblCode2.ResetText()
                lblDiag2.ResetText()
            End If

            lblCode2.BackColor = Color.White
            lblDiag2.BackColor = Color.White
        ElseIf lblDiag3.BackColor = Color.Aquamarine Or (lblCle3.Text <> "" And lblCle1.Text = "" And lblCle2.Text = "") Then
            lblCode3.BackColor = Color.Aquamarine
            lblDiag3.BackColor = Color.Aquamarine
            result = MessageBox.Show("Souhaitez-vous supprimer le diagnostic secondaire ?", "Supprimer", _
              MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.Yes Then
                lblCle3.ResetText()
                lblCode3.ResetText()
                lblDiag3.ResetText()
            End If
            lblCode3.BackColor = Color.White
            lblDiag3.BackColor = Color.White
        Else
            ' Shown when no slot is highlighted and none of the fallback cases applies.
            MessageBox.Show("Vous devez sélectionner un diagnostic pour le supprimer.", "Supprimer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Modified = True
        TreeView.Focus()
        Refresh_Buttons()

    End Sub

    ''' <summary>
    ''' Writes the three keys back to the Consultations labels and has that form refresh its
    ''' diagnosis display.
    ''' </summary>
    Private Sub btnFermer_Click_1(sender As Object, e As EventArgs) Handles btnFermer.Click
        Consultations.lblMainDiag.Text = lblCle1.Text
        Consultations.lblSubDiag.Text = lblCle2.Text
        Consultations.lblPersonnalite.Text = lblCle3.Text
        Consultations.Affichediag(True)
        ' Cleared before Close so the Closing handler does not ask again.
        Modified = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens an exact-phrase web search on the French Wikipedia site for the slot 1 label in the
    ''' default browser; any launch error is ignored.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim adr As String
        Dim StrDiag As String
        ' Labels shorter than 5 characters, including an empty slot, open nothing.
        If lblDiag1.Text.Length < 5 Then Exit Sub
        Try
            adr = "https://www.google.com/search?hl=fr&as_epq="
            StrDiag = ""
            ' Spaces become '+' so multi-word labels fit the query string.
            StrDiag = lblDiag1.Text.Replace(" ", "+")
            adr = adr + StrDiag + "&as_qdr=all&as_sitesearch=fr.wikipedia.org&as_occt=any&safe=images"
            System.Diagnostics.Process.Start(adr)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same web search as LinkLabel1, for the slot 2 label.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim adr As String
        Dim StrDiag As String
        If lblDiag2.Text.Length < 5 Then Exit Sub
        Try
            adr = "https://www.google.com/search?hl=fr&as_epq="
            StrDiag = ""

            StrDiag = lblDiag2.Text.Replace(" ", "+")
            adr = adr + StrDiag + "&as_qdr=all&as_sitesearch=fr.wikipedia.org&as_occt=any&safe=images"
            System.Diagnostics.Process.Start(adr)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same web search as LinkLabel1, for the slot 3 label.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim adr As String
        Dim StrDiag As String
        If lblDiag3.Text.Length < 5 Then Exit Sub
        Try
            adr = "https://www.google.com/search?hl=fr&as_epq="
            StrDiag = ""

            StrDiag = lblDiag3.Text.Replace(" ", "+")
            adr = adr + StrDiag + "&as_qdr=all&as_sitesearch=fr.wikipedia.org&as_occt=any&safe=images"
            System.Diagnostics.Process.Start(adr)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Single-click toggles slot 1's highlight and clears the others, so at most one slot is
    ''' highlighted at a time; the buttons are then recomputed.
    ''' </summary>
    Private Sub lblDiag1_Click_1(sender As Object, e As EventArgs) Handles lblDiag1.Click
        lblCode2.BackColor = Color.White
        lblDiag2.BackColor = Color.White
        lblCode3.BackColor = Color.White
        lblDiag3.BackColor = Color.White

        If lblDiag1.BackColor = Color.White Then
            lblCode1.BackColor = Color.Aquamarine
            lblDiag1.BackColor = Color.Aquamarine
        Else
            lblCode1.BackColor = Color.White
            lblDiag1.BackColor = Color.White
        End If
        Refresh_Buttons()
    End Sub

    ''' <summary>
    ''' Same toggle for slot 2, clearing slots 1 and 3.
    ''' </summary>
    Private Sub lblDiag2_Click_1(sender As Object, e As EventArgs) Handles lblDiag2.Click
        lblCode1.BackColor = Color.White
        lblDiag1.BackColor = Color.White
        lblCode3.BackColor = Color.White
        lblDiag3.BackColor = Color.White

        If lblDiag2.BackColor = Color.White Then
            lblCode2.BackColor = Color.Aquamarine
            lblDiag2.BackColor = Color.Aquamarine
        Else
            lblCode2.BackColor = Color.White
            lblDiag2.BackColor = Color.White
        End If
        Refresh_Buttons()
    End Sub

    ''' <summary>
    ''' Same toggle for slot 3, clearing slots 1 and 2.
    ''' </summary>
    Private Sub lblDiag3_Click_1(sender As Object, e As EventArgs) Handles lblDiag3.Click
        lblCode1.BackColor = Color.White
        lblDiag1.BackColor = Color.White
        lblCode2.BackColor = Color.White
        lblDiag2.BackColor = Color.White

        If lblDiag3.BackColor = Color.White Then
            lblCode3.BackColor = Color.Aquamarine
            lblDiag3.BackColor = Color.Aquamarine
        Else
            lblCode3.BackColor = Color.White
            lblDiag3.BackColor = Color.White
        End If
        Refresh_Buttons()
    End Sub

    Private Sub frmDSM4_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed

    End Sub

    ''' <summary>
    ''' On any close with unsaved changes, asks whether to copy the keys to the current patient; a
    ''' Yes does the same write-back as the close button.
    ''' </summary>
    Private Sub frmDSM4_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Modified Then
            If MsgBoxResult.Yes = MsgBox("Voulez vous reporter votre diagnostic sur le patient en cours ?", MsgBoxStyle.YesNo, "Modification non prise en compte") Then
                Consultations.lblMainDiag.Text = lblCle1.Text
                Consultations.lblSubDiag.Text = lblCle2.Text
                Consultations.lblPersonnalite.Text = lblCle3.Text
                Consultations.Affichediag(True)
                Modified = False
                Me.Close()
            End If
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ClassVelriNix.Formation_YouTube(ClassVelriNix._Formation_DSM)
    End Sub

   
End Class
