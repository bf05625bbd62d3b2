''' <summary>
''' Form that adds a code and label to the Origines table. OK is disabled on load and enabled by
''' typing. On OK, empty fields are rejected and the code is upper-cased and checked with
''' ListeManager.Doublons. The row is then inserted, the list reloaded and the form closed.
''' </summary>
Public Class NewRow
    Private Sub NewRow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.lbl1.Text = "Code :"
        Me.lbl2.Text = "Libéllé :"
        Me.txtInfo.Text = "Veuillez saisir un code non utilisé afin d'éviter les conflits dans votre base de données pour chaque libellé saisie."

        ' Must follow the txtInfo assignment: setting that text fires txtInfo_TextChanged, which
        ' would otherwise leave OK enabled.
        Me.BtnOk.Enabled = False
    End Sub

    Private Sub txtInfo_TextChanged(sender As Object, e As EventArgs) Handles txtInfo.TextChanged
        Me.BtnOk.Enabled = True
    End Sub

    Private Sub txtLabel_TextChanged(sender As Object, e As EventArgs) Handles txtLabel.TextChanged
        Me.BtnOk.Enabled = True
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click

        If Me.txtCode.Text = "" Or Me.txtLabel.Text = "" Then Exit Sub

        Me.txtCode.Text = Me.txtCode.Text.ToUpper
        If ListeManager.Doublons(Me.txtCode.Text) = True Then
            MsgBox("Ce code est déjà utilisé.", MsgBoxStyle.Critical, "Erreur de cohérence de la base")
            Me.txtCode.Text = ""
            Exit Sub
        End If

        ' Quotes are doubled so each value stays one SQL literal, e.g. L'Or becomes 'L''Or'.
        SQL.connex("INSERT into Origines (CodeOrigine,LibelleOrigine) SELECT '" + Me.txtCode.Text.Replace("'", "''") + "','" + Me.txtLabel.Text.Replace("'", "''") + "';")
        ListeManager.LoadData()
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
