''' <summary>
''' Invoice selection dialog whose OK and Cancel buttons set DialogResult for the caller. Load fills
''' captions from langue.label, selects the all option by default, and proposes the next number
''' after the stored NoFacture setting.
''' </summary>
Public Class DialogFacture

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogFacture_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RadioDate.Text = langue.label(473)
        RadioAll.Text = langue.label(474)
        RadioNFacture.Text = langue.label(475)
        LblDateEnd.Text = langue.label(476)
        LblDatestart.Text = langue.label(477)

        Text = langue.label(478)

        RadioAll.Checked = True

        Label1.Text = langue.label(479)
        Dim num As Integer
        Try
            ' If reading or converting the setting fails, numbering restarts from zero, so the box
            ' shows 1.
            num = settings.GetValue_settings("NoFacture")
        Catch ex As Exception
            num = 0
        End Try
        num += 1
        MaskedTextBox1.Text = num

    End Sub

End Class
