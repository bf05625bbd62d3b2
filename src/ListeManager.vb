' Lists origin codes in a read-only grid. LoadData binds the whole Origines table and fits the
' grid and the form to the visible columns, and the Resize handler repeats that fitting. A code is
' deleted only when no PatientNew row uses it. New codes are entered in the NewRow form and appear
' after the reload button is pressed. On closing, the Consultations origin combo box is refilled
' from the table.
Imports System.Windows.Forms

Public Class ListeManager
    Private valeur As String

    Private Sub ListeManager_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The combo box is cleared first so labels do not pile up when this form is closed again,
        ' and the query returns them sorted.
        Dim _M As DataSet = SQL.connex("SELECT LibelleOrigine FROM Origines ORDER BY LibelleOrigine")

        Consultations.cboCodeOrigine.Items.Clear()
        For i As Integer = 0 To _M.Tables(0).Rows.Count - 1
            Consultations.cboCodeOrigine.Items.Add(_M.Tables(0).Rows(i).Item(0).ToString)
        Next
    End Sub

    Private Sub ListeManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With DataGridList
            .Refresh()
            .AutoSize = False
            .RowsDefaultCellStyle.ForeColor = Color.Black
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToAddRows = False
            .ReadOnly = True
            .AutoGenerateColumns = True
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Aqua
            .BackgroundColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle
        End With

        Btn1.Text = "Créer"

        LoadData()

    End Sub

    ''' <summary>
    ''' Despite its name, this handler belongs to Btn1. NewRow is shown modeless, so the grid is not
    ''' reloaded when it closes.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Btn1.Click
        NewRow.Show()
    End Sub

    Sub LoadData()
        Dim _A As DataSet = SQL.connex("SELECT * FROM Origines")

        ' Columns are generated from the table, so it needs at least two columns for the header
        ' renames below.
        DataGridList.DataSource = _A.Tables(0)

        With DataGridList
            .Columns(0).HeaderText = "Code"
            .Columns(1).HeaderText = "Libellé"

            .AutoResizeColumns()
            .RowsDefaultCellStyle.ForeColor = Color.Black
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .AutoGenerateColumns = True
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Cyan
            .BackgroundColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle
            .Width = DataGridList.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) + 50

            .Height = Me.Size.Height - 100


        End With

        With DataGridList
            .Refresh()
            ' Width is the sum of the visible column widths plus 20, so columns of 80 and 200 give
            ' 300. Height fills the form down to 50 pixels above its bottom: a 400-high form with
            ' the grid at Y 40 gives 310.
            .Width = DataGridList.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) + 20
            .Height = Me.Size.Height - 50 - .Location.Y
        End With

        ' The extra pixel of height makes the bounds change, so Resize runs and applies its own
        ' width of grid plus X plus 15.
        Me.SetBounds(Me.Location.X, Me.Location.Y, DataGridList.Width + DataGridList.Location.X + 60, Me.Height + 1)

    End Sub

    Function Doublons(valeur As String) As Boolean
        For i As Integer = 0 To DataGridList.Rows.Count - 1
            ' Compares against the code column shown in the grid and stops at the first match. An
            ' empty grid gives False.
            If valeur = DataGridList.Rows(i).Cells(0).Value.ToString Then Return True
        Next

        Return False
    End Function


    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        If DataGridList.CurrentRow Is Nothing Then Exit Sub

        Dim fe As String
        fe = DataGridList.Rows(DataGridList.CurrentRow.Index).Cells(0).Value

        ' Doubling apostrophes keeps a code that contains a quote inside the SQL string literal.
        Dim feSql As String = Replace(fe, "'", "''")

        Dim _V As DataSet = SQL.connex("SELECT * FROM PatientNew WHERE CodeOrigine='" & feSql & "';")

        If _V.Tables(0).Rows.Count = 0 Then
            SQL.connex("DELETE * FROM Origines WHERE CodeOrigine='" & feSql & "';")
            LoadData()
        Else
            MsgBox("Ce code est utilisé, il ne peut pas être supprimé", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Vérification cohérence de la base")
        End If
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Me.LoadData()
    End Sub

    Private Sub ListeManager_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        With DataGridList
            .Refresh()
            .Width = DataGridList.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) + 20
            .Height = Me.Size.Height - 50 - .Location.Y
        End With

        Me.SetBounds(Me.Location.X, Me.Location.Y, DataGridList.Width + DataGridList.Location.X + 15, Me.Height)
    End Sub
End Class
