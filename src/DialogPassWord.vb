''' <summary>
''' Password prompt of frmMain.OpenFile, which reads TextBox1.Text after an OK.
''' </summary>
Public Class DialogPassWord

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ' The default instance is only hidden after ShowDialog: the box is emptied each time it shows,
    ' so a locked file does not reopen with the last password already typed.
    Private Sub DialogPassWord_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Visible Then
            Label1.Text = langue.label(9)
            TextBox1.Clear()
            TextBox1.Focus()
        End If
    End Sub

End Class
