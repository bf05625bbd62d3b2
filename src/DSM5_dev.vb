' Lets the user browse a diagnosis tree and set up to three diagnosis keys for the current
' consultation. The keys are read from, and written back to, labels on the Consultations form. On
' load, the tree is built from Tbl_Noeuds, and each key is resolved to a code and a wording
' through Tbl_Diagnostics. Both queries go through CryptageDSM4.SQL_Decrypt. Selecting a leaf
' fills the detail boxes, and the three slots are selected by toggling their BackColor to
' Aquamarine. Refresh_Buttons then derives the add, modify and delete button states from those
' colors, the slot keys and the selected leaf's axis. Any change to a slot sets modified, and
' closing the form then offers to write the slots back.
Imports System.ComponentModel

Public Class DSM5_dev
    ''' <summary>
    ''' Shared scratch data: AfficheTreeView, DeveloppeDiag and TreeView_AfterSelect_1 each replace
    ''' these with their own query result. So after a leaf is selected, dtt holds the join result
    ''' rather than Tbl_Noeuds.
    ''' </summary>
    Public dts As DataSet
    Public dtt As DataTable
    Public r As DataRow
    ''' <summary>
    ''' Overwritten by every Select call, including the recursive ones in Affiche_Noeuds_Enfants.
    ''' </summary>
    Public foundRows() As DataRow
    ''' <summary>
    ''' Output slots of DisplayDetails, so they must be read right after each call, before the next
    ''' call overwrites them.
    ''' </summary>
    Public CodeDSM As String
    Public CodeDiag As String
    ''' <summary>
    ''' Set by add, modify and delete, and cleared by ToolStripButton4_Click or a confirmed
    ''' write-back in DSM5_dev_Closing. It decides whether closing prompts.
    ''' </summary>
    Public modified As Boolean = False

    ''' <summary>
    ''' Slot order matters: key 1 fills lblCode1/lblDiag1, key 2 fills slot 2, key 3 fills slot 3.
    ''' Slots with no key have their label disabled so they cannot be selected.
    ''' </summary>
    Private Sub frmDSM4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim taille As Size
        Try
            taille.Width = 1000 ' Longueur
            taille.Height = 700 ' Hauteur
            Me.Size = taille
            AfficheTreeView()
            txtCode.ResetText()
            txtDiag.ResetText()
            TxtNotes.ResetText()
            TxtDescriptif.ResetText()
            txtAxe.ResetText()
            txtCle.ResetText()
            ' The three slot keys start as the Consultations label texts. They are trimmed and
            ' screened below before being passed to CInt.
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
            ' "NS" and "NC" are treated as no key, leaving that slot empty.
            If lblCle1.Text = "NS" Or lblCle1.Text = "NC" Then lblCle1.Text = ""
            If lblCle2.Text = "NS" Or lblCle2.Text = "NC" Then lblCle2.Text = ""
            If lblCle3.Text = "NS" Or lblCle3.Text = "NC" Then lblCle3.Text = ""
            ' Example: a key text of "42" runs DisplayDetails(42), and the CodeDSM/CodeDiag it
            ' leaves behind are copied into slot 1. A non-numeric key makes CInt throw, which
            ' jumps to the Catch and skips any later slots.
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
            ' Any failure during loading leaves the tree unusable rather than showing a partial
            ' state. This includes a query error in AfficheTreeView or a non-numeric key.
            TreeView.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the code and wording for one Cle_Code. The integer is concatenated straight into
    ''' the query, and only the first returned row is used.
    ''' </summary>
    Private Sub DisplayDetails(code As Integer)
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim SQLproc As String = "SELECT Tbl_Diagnostics.Code_DSM4, Tbl_Diagnostics.Diagnostic" &
            " FROM Tbl_Diagnostics" &
            " WHERE Tbl_Diagnostics.Cle_Code=" & code
        Try
            ds = CryptageDSM4.SQL_Decrypt(SQLproc)
            dt = ds.Tables(0)
            CodeDSM = dt.Rows(0).Item(0).ToString
            CodeDiag = dt.Rows(0).Item(1).ToString
        Catch ex As Exception
            ' With no matching row or a failed query, both outputs become empty, so the slot shows
            ' blank labels instead of raising an error.
            CodeDSM = ""
            CodeDiag = ""
        End Try
    End Sub

    ''' <summary>
    ''' Loads every node row once into dtt and rebuilds the whole tree. Affiche_Noeuds_Enfants then
    ''' filters that same table, so it must only run after this has filled dtt.
    ''' </summary>
    Private Sub AfficheTreeView()
        dts = New DataSet
        dtt = New DataTable
        Dim Code, ID, Intitule As String
        Dim noeud As TreeNode
        Dim SQLproc As String = "Select * from Tbl_Noeuds order by ID_Noeud"
        dts = CryptageDSM4.SQL_Decrypt(SQLproc)
        dtt = dts.Tables(0)
        TreeView.Nodes.Clear()
        ' A parent ID of "0_" marks a top-level node. DeveloppeDiag also stops its upward walk on
        ' this value.
        Code = "0_"
        ' Section permettant de filtrer les données
        Dim chaine As String = "ID_NoeudParent = " & "'" & Code & "'"
        foundRows = dtt.Select(chaine)
        ' For Each takes the array once, so the recursive call reassigning foundRows does not
        ' disturb this loop.
        For Each r As DataRow In foundRows
            ID = r.Item("ID_Noeud").ToString
            Intitule = r.Item("Nom_Noeud").ToString
            ' The node key is ID_Noeud, which lets DeveloppeDiag find nodes by key later. Image 0
            ' is the closed-folder icon, also toggled by the expand and collapse handlers.
            noeud = TreeView.Nodes.Add(ID, Intitule, 0, 0)
            Affiche_Noeuds_Enfants(ID, noeud)
        Next

    End Sub
    ''' <summary>
    ''' Depth-first recursion: each child is added, then its own children, until a node has no rows
    ''' pointing to it as parent.
    ''' </summary>
    Private Sub Affiche_Noeuds_Enfants(ByVal id_NoeudParent As String, ByVal noeud_Parent As TreeNode)
        Dim ID, TitreNoeud As String, NoeudEnfant As TreeNode
        Dim chaine As String = "ID_NoeudParent = " & "'" & id_NoeudParent & "'"
        foundRows = dtt.Select(chaine)
        For Each r As DataRow In foundRows
            ID = r.Item("ID_Noeud").ToString
            TitreNoeud = r.Item("Nom_Noeud").ToString
            NoeudEnfant = noeud_Parent.Nodes.Add(ID, TitreNoeud, 0, 0)
            ' A numeric Cle_Code marks a diagnosis leaf and gives it image 2. That value is what
            ' TreeView_AfterSelect_1 and the expand/collapse handlers test to tell leaves from
            ' folders.
            If IsNumeric(r.Item("Cle_Code")) Then NoeudEnfant.ImageIndex = 2 : NoeudEnfant.SelectedImageIndex = 2
            Affiche_Noeuds_Enfants(ID, NoeudEnfant)
        Next
    End Sub

    ''' <summary>
    ''' Folders switch between image 0 (collapsed) and 1 (expanded). Leaves keep image 2, so they
    ''' are skipped.
    ''' </summary>
    Private Sub TreeView_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterExpand
        If e.Node.SelectedImageIndex <> 2 Then
            e.Node.ImageIndex = 1
            e.Node.SelectedImageIndex = 1
        End If
    End Sub

    Private Sub TreeView_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterCollapse
        If e.Node.SelectedImageIndex <> 2 Then
            e.Node.ImageIndex = 0
            e.Node.SelectedImageIndex = 0
        End If
    End Sub

    Private Sub btnFermer_Click(sender As Object, e As EventArgs)
        Consultations.lblMainDiag.Text = lblCle1.Text
        Consultations.lblSubDiag.Text = lblCle2.Text
        Consultations.lblPersonnalite.Text = lblCle3.Text
        Consultations.Affichediag(True)
        Me.Close()
    End Sub

    Private Sub lblDiag1_Click(sender As Object, e As EventArgs)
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

    Private Sub lblDiag2_Click(sender As Object, e As EventArgs)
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

    Private Sub lblDiag3_Click(sender As Object, e As EventArgs)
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

    ''' <summary>
    ''' Recomputes all three buttons from scratch each time. It uses only txtAxe, txtCle, the three
    ''' slot keys and the highlight colors, so it must run after any of these change.
    ''' </summary>
    Private Sub Refresh_Buttons()
        'si le diag treeview pas dans cons present alors btn ajout
        btnAjouter.Enabled = False
        btnModifier.Enabled = False
        btnSupprimer.Enabled = False
        ' Adding needs no slot highlighted. Axis "1" also needs slot 2 free and a key different
        ' from slot 1. Example: slot 1 = "12", slot 2 empty, leaf key "15" on axis "1" enables
        ' Ajouter, and the add then fills slot 2. Axes "2" and "T" need slot 3 free. Any other
        ' axis, including empty, leaves it disabled.
        Select Case txtAxe.Text
            Case "1"
                If lblCle2.Text = "" And lblCle1.Text <> txtCle.Text Then
                    If lblDiag1.BackColor = Color.White And lblDiag2.BackColor = Color.White And lblDiag3.BackColor = Color.White Then btnAjouter.Enabled = True
                End If
            Case "2"
                If lblCle3.Text = "" Then
                    If lblDiag1.BackColor = Color.White And lblDiag2.BackColor = Color.White And lblDiag3.BackColor = Color.White Then btnAjouter.Enabled = True
                End If
            Case "T"
                If lblCle3.Text = "" Then
                    If lblDiag1.BackColor = Color.White And lblDiag2.BackColor = Color.White And lblDiag3.BackColor = Color.White Then btnAjouter.Enabled = True
                End If
        End Select
        'condition pour activer modif du treeview sur une(ou 2) des cases cons : TOUJOURS modif dernier enfant ajouté
        Select Case txtAxe.Text
            ' For axis "1", slot 1 or 2 must be highlighted. When slot 2 is empty, the leaf key
            ' must differ from slot 1. Otherwise, a leaf key equal to either filled slot blocks
            ' the change. Axes "2" and "T" need slot 3 highlighted and a different key.
            Case "1"
                If lblDiag1.BackColor = Color.Aquamarine Or lblDiag2.BackColor = Color.Aquamarine Then
                    If lblCle2.Text = "" Then
                        If lblCle1.Text <> txtCle.Text Then btnModifier.Enabled = True
                    Else
                        If lblCle1.Text = txtCle.Text Or lblCle2.Text = txtCle.Text Then btnModifier.Enabled = False Else btnModifier.Enabled = True
                    End If

                End If
            Case "2"
                If lblDiag3.BackColor = Color.Aquamarine And lblCle3.Text <> txtCle.Text Then btnModifier.Enabled = True
            Case "T"
                If lblDiag3.BackColor = Color.Aquamarine And lblCle3.Text <> txtCle.Text Then btnModifier.Enabled = True
        End Select
        ' condition pour activer supprimer treeview sur une case cons selectionnée
        If lblDiag1.BackColor = Color.Aquamarine Or lblDiag2.BackColor = Color.Aquamarine Or lblDiag3.BackColor = Color.Aquamarine Then
            btnSupprimer.Enabled = True
        End If
        ' A slot label is clickable only while it holds a key, which also keeps empty slots from
        ' being highlighted.
        lblDiag1.Enabled = False
        lblDiag2.Enabled = False
        lblDiag3.Enabled = False
        If lblCle1.Text <> "" Then lblDiag1.Enabled = True
        If lblCle2.Text <> "" Then lblDiag2.Enabled = True
        If lblCle3.Text <> "" Then lblDiag3.Enabled = True
    End Sub
    Private Sub lblDiag1_DoubleClick(sender As Object, e As EventArgs)
        DeveloppeDiag(lblCle1.Text)
        lblCode1.BackColor = Color.White
        lblDiag1.BackColor = Color.White
    End Sub

    Private Sub lblDiag2_DoubleClick(sender As Object, e As EventArgs)
        DeveloppeDiag(lblCle2.Text)
        lblCode2.BackColor = Color.White
        lblDiag2.BackColor = Color.White
    End Sub

    Private Sub lblDiag3_DoubleClick(sender As Object, e As EventArgs)
        DeveloppeDiag(lblCle3.Text)
        lblCode3.BackColor = Color.White
        lblDiag3.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Selects the tree node for a diagnosis key by collecting the node IDs from the leaf up to a
    ''' top-level node and then walking down by key. An empty key does nothing.
    ''' </summary>
    Private Sub DeveloppeDiag(cle_Diag As String)
        If cle_Diag = "" Then Exit Sub
        Dim ID_Noeud, ID_NoeudParent, Chaine As String
        Dim noeud As New TreeNode
        Dim arr As ArrayList = New ArrayList() 'tableau des pieces du chemin
        dts = New DataSet
        dtt = New DataTable
        Dim SQLproc As String = "Select * from Tbl_Noeuds order by ID_Noeud"
        dts = CryptageDSM4.SQL_Decrypt(SQLproc)
        dtt = dts.Tables(0)
        Chaine = "Cle_Code = " & cle_Diag
        foundRows = dtt.Select(Chaine)
        ' Expects a node row whose Cle_Code equals the key. With none, foundRows(0) throws, and
        ' nothing in this method catches it.
        ID_Noeud = foundRows(0).Item("ID_Noeud").ToString
        ID_NoeudParent = foundRows(0).Item("ID_NoeudParent").ToString
        arr.Add(ID_Noeud)
        ' Each pass looks up the current parent and records it, so arr ends holding the leaf and
        ' all of its ancestors.
        Do Until ID_NoeudParent = "0_"
            Chaine = "ID_Noeud = " & "'" & ID_NoeudParent & "'"
            foundRows = dtt.Select(Chaine)
            ID_Noeud = foundRows(0).Item("ID_Noeud").ToString
            ID_NoeudParent = foundRows(0).Item("ID_NoeudParent").ToString
            arr.Add(ID_Noeud)
        Loop
        ' The walk down relies on the string sort placing each ancestor's ID before its
        ' descendants'. arr(0) is then the top-level node and the last entry is the leaf.
        arr.Sort()
        ' At least three levels are assumed. Paths of 4 to 7 IDs descend further below, and any
        ' other count stays on the third level.
        noeud = TreeView.Nodes(arr(0).ToString).Nodes(arr(1).ToString).Nodes(arr(2).ToString)
        Select Case arr.Count
            Case 4
                noeud = noeud.Nodes(arr(3).ToString)
            Case 5
                noeud = noeud.Nodes(arr(3).ToString).Nodes(arr(4).ToString)
            Case 6
                noeud = noeud.Nodes(arr(3).ToString).Nodes(arr(4).ToString).Nodes(arr(5).ToString)
            Case 7
                noeud = noeud.Nodes(arr(3).ToString).Nodes(arr(4).ToString).Nodes(arr(5).ToString).Nodes(arr(6).ToString)
        End Select
        ' Setting SelectedNode raises TreeView_AfterSelect_1, which refills the detail boxes and
        ' the button states for this leaf.
        noeud.EnsureVisible()
        TreeView.Focus()
        TreeView.SelectedNode = noeud
    End Sub

    Private Sub frmDSM4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim Width As Integer = Me.Width
        Dim Height As Integer = Me.Height
        GestionAffichageNotes()
    End Sub

    Private Sub frmDSM4_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
    End Sub

    Private Sub GestionAffichageNotes()
    End Sub

    Private Sub TxtNotes_TextChanged(sender As Object, e As EventArgs)
        GestionAffichageNotes()
    End Sub

    Private Sub TxtDescriptif_KeyDown(sender As Object, e As KeyEventArgs)
        MsgBox("Vous ne pouvez pas modifier ce texte", MsgBoxStyle.Information)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)
        Help.ShowHelp(Me, My.Settings.helpfile, HelpNavigator.KeywordIndex, "Diagnostic")
    End Sub

    Private Sub CopierToutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopierToutToolStripMenuItem.Click
        Clipboard.SetText(TxtDescriptif.Text)
    End Sub

    Private Sub lblDiag2_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub lblDiag1_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub lblDiag3_Click_1(sender As Object, e As EventArgs)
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


    ''' <summary>
    ''' Axis "1" fills slot 1 if empty, otherwise slot 2. Axes "2" and "T" both go to slot 3.
    ''' Refresh_Buttons only enables this button when the target slot is free.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles btnAjouter.Click
        Select Case txtAxe.Text
            Case "1"
                If lblCle1.Text = "" Then
                    lblCle1.Text = txtCle.Text
                    lblCode1.Text = txtCode.Text
                    lblDiag1.Text = txtDiag.Text
                Else
                    lblCle2.Text = txtCle.Text
                    lblCode2.Text = txtCode.Text
                    lblDiag2.Text = txtDiag.Text
                End If
            Case "2"
                lblCle3.Text = txtCle.Text
                lblCode3.Text = txtCode.Text
                lblDiag3.Text = txtDiag.Text
            Case "T"
                lblCle3.Text = txtCle.Text
                lblCode3.Text = txtCode.Text
                lblDiag3.Text = txtDiag.Text
        End Select
        ' Focus returns to the tree, and the buttons are recomputed for the new slot contents.
        modified = True
        TreeView.Focus()
        Refresh_Buttons()
    End Sub

    ''' <summary>
    ''' Replaces the highlighted slot with the selected leaf after a Yes/No prompt that defaults to
    ''' No. The highlight is cleared whichever answer is given.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles btnModifier.Click
        Dim rep As MessageBoxButtons = MessageBoxButtons.YesNo
        Dim msg As DialogResult
        Select Case txtAxe.Text
            Case "1"
                If lblCode1.BackColor = Color.Aquamarine Then
                    msg = MessageBox.Show("Souhaitez-vous modifier le premier diagnostic principal ?", "Modifier", rep, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                    If msg = Windows.Forms.DialogResult.Yes Then
                        lblCle1.Text = txtCle.Text
                        lblCode1.Text = txtCode.Text
                        lblDiag1.Text = txtDiag.Text
                    End If
                    lblCode1.BackColor = Color.White
                    lblDiag1.BackColor = Color.White
                ElseIf lblCode2.BackColor = Color.Aquamarine Then
                    msg = MessageBox.Show("Souhaitez-vous modifier le second diagnostic principal ?", "Modifier", rep, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                    If msg = Windows.Forms.DialogResult.Yes Then
                        lblCle2.Text = txtCle.Text
                        lblCode2.Text = txtCode.Text
                        lblDiag2.Text = txtDiag.Text
                    End If
                    lblCode2.BackColor = Color.White
                    lblDiag2.BackColor = Color.White
                End If

            ' No highlight check is needed here because Refresh_Buttons enables this button for
            ' axis "2" or "T" only while slot 3 is highlighted.
            Case "2"
                msg = MessageBox.Show("Souhaitez-vous modifier le diagnostic secondaire ?", "Modifier", rep, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                If msg = Windows.Forms.DialogResult.Yes Then
                    lblCle3.Text = txtCle.Text
                    lblCode3.Text = txtCode.Text
                    lblDiag3.Text = txtDiag.Text
                End If
                lblCode3.BackColor = Color.White
                lblDiag3.BackColor = Color.White
            Case "T"
                msg = MessageBox.Show("Souhaitez-vous modifier le diagnostic secondaire ?", "Modifier", rep, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                If msg = Windows.Forms.DialogResult.Yes Then
                    lblCle3.Text = txtCle.Text
                    lblCode3.Text = txtCode.Text
                    lblDiag3.Text = txtDiag.Text
                End If
                lblCode3.BackColor = Color.White
                lblDiag3.BackColor = Color.White
        End Select
        ' Set even when the prompt was answered No.
        modified = True
        TreeView.Focus()
        Refresh_Buttons()
    End Sub

    ''' <summary>
    ''' Chooses the slot to delete in order 1, 2, 3. Slot 1 is also chosen when it is the only
    ''' filled slot, and slot 3 when it is the only filled one, even if not highlighted.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles btnSupprimer.Click
        If lblCle1.Text <> "" Then
        End If
        Dim rep As MessageBoxButtons = MessageBoxButtons.YesNo
        Dim msg As DialogResult
        If lblDiag1.BackColor = Color.Aquamarine Or (lblCle1.Text <> "" And lblCle2.Text = "" And lblCle3.Text = "") Then
            lblCode1.BackColor = Color.Aquamarine
            lblDiag1.BackColor = Color.Aquamarine
            msg = MessageBox.Show("Souhaitez-vous supprimer le premier diagnostic principal ?", "Supprimer", rep, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If msg = Windows.Forms.DialogResult.Yes Then
                ' Deleting slot 1 moves slot 2 up. Example: slots "12" and "15" become "15" and
                ' empty, so slot 1 stays filled whenever slot 2 was.
                lblCle1.Text = lblCle2.Text
                lblCode1.Text = lblCode2.Text
                lblDiag1.Text = lblDiag2.Text
                lblCle2.ResetText()
                lblCode2.ResetText()
                lblDiag2.Text = ""
            End If
            lblCode1.BackColor = Color.White
            lblDiag1.BackColor = Color.White
        ElseIf lblDiag2.BackColor = Color.Aquamarine Then
            msg = MessageBox.Show("Souhaitez-vous supprimer le second diagnostic principal ?", "Supprimer", rep, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If msg = Windows.Forms.DialogResult.Yes Then
                lblCle2.ResetText()
                lblCode2.ResetText()
                lblDiag2.Text = ""
            End If
            lblCode2.BackColor = Color.White
            lblDiag2.BackColor = Color.White
        ElseIf lblDiag3.BackColor = Color.Aquamarine Or (lblCle3.Text <> "" And lblCle1.Text = "" And lblCle2.Text = "") Then
            lblCode3.BackColor = Color.Aquamarine
            lblDiag3.BackColor = Color.Aquamarine
            msg = MessageBox.Show("Souhaitez-vous supprimer le diagnostic secondaire ?", "Supprimer", rep, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If msg = Windows.Forms.DialogResult.Yes Then
                lblCle3.ResetText()
                lblCode3.ResetText()
                lblDiag3.Text = ""
            End If
            lblCode3.BackColor = Color.White
            lblDiag3.BackColor = Color.White
        Else
            MessageBox.Show("Vous devez sélectionner un diagnostic pour le supprimer.", "Supprimer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' Set whichever branch ran, including the no-selection message.
        modified = True
        TreeView.Focus()
        Refresh_Buttons()

    End Sub

    Private Sub btnFermer_Click_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Writes the keys back and clears modified, so closing does not ask again.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Consultations.lblMainDiag.Text = lblCle1.Text
        Consultations.lblSubDiag.Text = lblCle2.Text
        Consultations.lblPersonnalite.Text = lblCle3.Text
        Consultations.Affichediag(True)
        modified = False

    End Sub

    ''' <summary>
    ''' DeveloppeDiag runs first so the tree selection and detail boxes are current. The slot is
    ''' then set to white so that selectionDiag1's toggle always ends highlighted, and its
    ''' Refresh_Buttons sees both the new leaf and the highlight.
    ''' </summary>
    Private Sub ToolStripButton_Diag1_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Diag1.Click
        DeveloppeDiag(lblCle1.Text)
        lblCode1.BackColor = Color.White
        lblDiag1.BackColor = Color.White
        selectionDiag1()
    End Sub

    Private Sub ToolStripButton_diag2_Click(sender As Object, e As EventArgs) Handles ToolStripButton_diag2.Click
        DeveloppeDiag(lblCle2.Text)
        lblCode2.BackColor = Color.White
        lblDiag2.BackColor = Color.White
        selectionDiag2()
    End Sub

    Private Sub ToolStripButton_diag3_Click(sender As Object, e As EventArgs) Handles ToolStripButton_diag3.Click
        DeveloppeDiag(lblCle3.Text)
        lblCode3.BackColor = Color.White
        lblDiag3.BackColor = Color.White
        selectionDiag3()
    End Sub

    ''' <summary>
    ''' All detail boxes are cleared first, so selecting a folder leaves txtAxe empty and
    ''' Refresh_Buttons disables adding and modifying.
    ''' </summary>
    Private Sub TreeView_AfterSelect_1(sender As Object, e As TreeViewEventArgs) Handles TreeView.AfterSelect
        dts = New DataSet
        dtt = New DataTable
        txtAxe.ResetText()
        txtCle.ResetText()
        txtCode.ResetText()
        txtDiag.ResetText()
        TxtNotes.ResetText()
        TxtDescriptif.ResetText()
        ' Only nodes marked with image 2 by Affiche_Noeuds_Enfants are looked up.
        If e.Node.SelectedImageIndex = 2 Then
            Dim FormatSQL As String
            Dim chemin As String = TreeView.SelectedNode.FullPath
            ' The axis is the single character at index 4 of the node's full path, which
            ' Refresh_Buttons compares against "1", "2" and "T". A full path shorter than five
            ' characters throws here.
            txtAxe.Text = chemin.Substring(4, 1)
            ' The node name is put in double quotes, with any embedded double quote doubled. Only
            ' the first returned row fills the boxes.
            FormatSQL = "SELECT Tbl_Diagnostics.Cle_Code, Tbl_Diagnostics.Code_DSM4, Tbl_Diagnostics.Diagnostic, Tbl_Diagnostics.Notes, Tbl_Diagnostics.Descriptif" &
                       " FROM Tbl_Noeuds INNER JOIN Tbl_Diagnostics ON Tbl_Noeuds.Cle_Code = Tbl_Diagnostics.Cle_Code" &
                       " WHERE (((Tbl_Noeuds.ID_Noeud)=""" & e.Node.Name.Replace("""", """""") & """))"
            dts = CryptageDSM4.SQL_Decrypt(FormatSQL)
            dtt = dts.Tables(0)
            txtCle.Text = dtt.Rows(0).Item("Cle_Code").ToString
            txtCode.Text = dtt.Rows(0).Item("Code_DSM4").ToString
            txtDiag.Text = dtt.Rows(0).Item("Diagnostic").ToString
            TxtNotes.Text = dtt.Rows(0).Item("Notes").ToString
            TxtDescriptif.Text = dtt.Rows(0).Item("Descriptif").ToString
        End If
        Refresh_Buttons()
    End Sub

    ''' <summary>
    ''' Clears slots 2 and 3 and toggles slot 1, so at most one slot is highlighted at a time. That
    ''' highlight is the selection state every button handler reads.
    ''' </summary>
    Private Sub selectionDiag1()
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

    Private Sub selectionDiag2()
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

    Private Sub selectionDiag3()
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

    Private Sub lblDiag1_Click_2(sender As Object, e As EventArgs) Handles lblDiag1.Click
        selectionDiag1()
    End Sub

    Private Sub lblDiag2_Click_2(sender As Object, e As EventArgs) Handles lblDiag2.Click
        selectionDiag2()
    End Sub

    Private Sub lblDiag3_Click_2(sender As Object, e As EventArgs) Handles lblDiag3.Click
        selectionDiag3()
    End Sub
    ''' <summary>
    ''' Answering No, or closing with nothing modified, leaves e.Cancel untouched, so the form
    ''' closes without writing to Consultations.
    ''' </summary>
    Private Sub DSM5_dev_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If modified Then
            Dim sp As MsgBoxStyle = MsgBoxStyle.YesNo
            Dim reponse As MsgBoxResult = MsgBox("Voulez vous reporter votre diagnostic sur le patient en cours ?", sp, "Modification non prise en compte")
            If reponse = MsgBoxResult.Yes Then
                Consultations.lblMainDiag.Text = lblCle1.Text
                Consultations.lblSubDiag.Text = lblCle2.Text
                Consultations.lblPersonnalite.Text = lblCle3.Text
                Consultations.Affichediag(True)
                modified = False
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens a web search for the exact slot 1 wording, restricted to French Wikipedia. Texts under
    ''' five characters are ignored.
    ''' </summary>
    Private Sub ToolStripLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripLabel1.Click
        If lblDiag1.Text.Length < 5 Then Exit Sub
        Try
            Dim URLContact As String = "https://www.google.com/search?hl=fr&as_epq="
            Dim SearchDiag As String = ""
            ' Only spaces are replaced, turned into plus signs. Any error from starting the
            ' browser is swallowed silently.
            SearchDiag = lblDiag1.Text.Replace(" ", "+")
            URLContact = URLContact & SearchDiag & "&as_qdr=all&as_sitesearch=fr.wikipedia.org&as_occt=any&safe=images"
            Process.Start(URLContact)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripLabel3_Click(sender As Object, e As EventArgs) Handles ToolStripLabel3.Click
        If lblDiag2.Text.Length < 5 Then Exit Sub
        Try
            Dim URLContact As String = "https://www.google.com/search?hl=fr&as_epq="
            Dim SearchDiag As String = ""
            SearchDiag = lblDiag2.Text.Replace(" ", "+")
            URLContact = URLContact & SearchDiag & "&as_qdr=all&as_sitesearch=fr.wikipedia.org&as_occt=any&safe=images"
            Process.Start(URLContact)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripLabel2_Click(sender As Object, e As EventArgs) Handles ToolStripLabel2.Click
        If lblDiag3.Text.Length < 5 Then Exit Sub
        Try
            Dim URLContact As String = "https://www.google.com/search?hl=fr&as_epq="
            Dim SearchDiag As String = ""
            SearchDiag = lblDiag3.Text.Replace(" ", "+")
            URLContact = URLContact & SearchDiag & "&as_qdr=all&as_sitesearch=fr.wikipedia.org&as_occt=any&safe=images"
            Process.Start(URLContact)
        Catch ex As Exception
        End Try
    End Sub
End Class
