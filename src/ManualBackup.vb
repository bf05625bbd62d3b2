''' <summary>
''' Backup reminder dialog. On load it takes its title from langue.label(521) and fills the rich
''' text box with one of two texts: the RTF of langue.label(553) when no backup date is stored, or
''' an RTF message built around the number of days since the last backup. OK and Cancel only set
''' DialogResult and close, so the caller acts on the answer.
''' </summary>
Public Class ManualBackup
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ManualBackup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Visibility follows AccessYoutube again on every load.
        Button_YT_backup.Visible = AccessYoutube

        Dim cas1 As String
        cas1 = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1036{\fonttbl{\f0\fswiss\fprq2\fcharset0 Calibri;}{\f1\fnil\fcharset0 Calibri;}}" & vbNewLine &
                "{\colortbl ;\red255\green0\blue0;\red0\green176\blue80;}" & vbNewLine &
                "{\*\generator Riched20 10.0.14393}\viewkind4\uc1 " & vbNewLine &
                "\pard\widctlpar\sa160\sl252\slmult1\cf1\b\f0\fs22 Il est temps de faire une sauvegarde\~! \cf0\b0\line\i Votre derni\'e8re sauvegarde date de "
        Dim cas2 As String
        cas2 = " jours\i0 . \par" & vbNewLine &
        "VelriNix va effectuer une sauvegarde de votre base de donn\'e9es et de l\rquote ensemble des documents rattach\'e9s \'e0 vos patients (dossier \i\\\{nom\}_dossiers\i0 ). \par" & vbNewLine &
        "Il est \cf2\b inutile de cr\'e9er une nouvelle sauvegarde\cf0\b0 , le mieux est d\rquote\'e9craser la pr\'e9c\'e9dente puis de la d\'e9placer sur un support amovible. \par" & vbNewLine &
        "Et\'85 n\rquote oubliez pas votre mot de passe. \par" & vbNewLine &
        "\f1\lang12\par" & vbNewLine & "}"

        Me.Name = langue.label(521)
        Me.Text = langue.label(521)

        ' The stored setting is compared as text, and the value "00:00:00" marks that no backup
        ' has been recorded.
        If My.Settings.LastDateBackup = "00:00:00" Then
            RichTextBox1.Rtf = langue.label(553)
        Else
            ' The day count goes between cas1 and cas2; VB does not escape backslashes, so both
            ' are raw RTF. It is computed on each load, so reopening the dialog later in the same
            ' session shows the current count.
            Dim joursdepuisbackup As Long = DateDiff(DateInterval.Day, My.Settings.LastDateBackup, DateTime.Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            ' The week arguments of DateDiff only affect week-based intervals, so they do not
            ' change this day count.
            RichTextBox1.Rtf = cas1 & joursdepuisbackup.ToString & cas2
        End If

    End Sub

    Private Sub Button_YT_backup_Click(sender As Object, e As EventArgs) Handles Button_YT_backup.Click
        Formation_YouTube(_Formation_sauvegarde)
    End Sub
End Class
