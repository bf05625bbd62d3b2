<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintBox
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée en utilisant le Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabPrint = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_synchronie = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MaskedTextBoxNseances = New System.Windows.Forms.MaskedTextBox()
        Me.chk_demande = New System.Windows.Forms.CheckBox()
        Me.chk_diachronie = New System.Windows.Forms.CheckBox()
        Me.chk_anamnese = New System.Windows.Forms.CheckBox()
        Me.Btn_Cancel = New System.Windows.Forms.Button()
        Me.Btn_Print = New System.Windows.Forms.Button()
        Me.Btn_Appliquer = New System.Windows.Forms.Button()
        Me.PrintRTF = New RichTextBoxPrintCtrl.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.noRTF = New System.Windows.Forms.RichTextBox()
        Me.Chk_bilan = New System.Windows.Forms.CheckBox()
        Me.TabPrint.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPrint
        '
        Me.TabPrint.Controls.Add(Me.TabPage1)
        Me.TabPrint.Location = New System.Drawing.Point(2, 2)
        Me.TabPrint.Name = "TabPrint"
        Me.TabPrint.SelectedIndex = 0
        Me.TabPrint.Size = New System.Drawing.Size(400, 224)
        Me.TabPrint.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(392, 198)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Général"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Chk_bilan)
        Me.GroupBox1.Controls.Add(Me.chk_synchronie)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.MaskedTextBoxNseances)
        Me.GroupBox1.Controls.Add(Me.chk_demande)
        Me.GroupBox1.Controls.Add(Me.chk_diachronie)
        Me.GroupBox1.Controls.Add(Me.chk_anamnese)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(380, 161)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sélection du texte à imprimer"
        '
        'chk_synchronie
        '
        Me.chk_synchronie.AutoSize = True
        Me.chk_synchronie.Location = New System.Drawing.Point(19, 88)
        Me.chk_synchronie.Name = "chk_synchronie"
        Me.chk_synchronie.Size = New System.Drawing.Size(196, 17)
        Me.chk_synchronie.TabIndex = 5
        Me.chk_synchronie.Text = "Analyse synchronique (Analyse Cas)"
        Me.chk_synchronie.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Nombre de séances à imprimer :"
        '
        'MaskedTextBoxNseances
        '
        Me.MaskedTextBoxNseances.Location = New System.Drawing.Point(180, 132)
        Me.MaskedTextBoxNseances.Mask = "9"
        Me.MaskedTextBoxNseances.Name = "MaskedTextBoxNseances"
        Me.MaskedTextBoxNseances.Size = New System.Drawing.Size(31, 20)
        Me.MaskedTextBoxNseances.TabIndex = 3
        '
        'chk_demande
        '
        Me.chk_demande.AutoSize = True
        Me.chk_demande.Location = New System.Drawing.Point(19, 19)
        Me.chk_demande.Name = "chk_demande"
        Me.chk_demande.Size = New System.Drawing.Size(194, 17)
        Me.chk_demande.TabIndex = 2
        Me.chk_demande.Text = "Demande initiale (1ere consultation)"
        Me.chk_demande.UseVisualStyleBackColor = True
        '
        'chk_diachronie
        '
        Me.chk_diachronie.AutoSize = True
        Me.chk_diachronie.Location = New System.Drawing.Point(19, 42)
        Me.chk_diachronie.Name = "chk_diachronie"
        Me.chk_diachronie.Size = New System.Drawing.Size(190, 17)
        Me.chk_diachronie.TabIndex = 1
        Me.chk_diachronie.Text = "Analyse fonctionnelle diachronique"
        Me.chk_diachronie.UseVisualStyleBackColor = True
        '
        'chk_anamnese
        '
        Me.chk_anamnese.AutoSize = True
        Me.chk_anamnese.Location = New System.Drawing.Point(19, 65)
        Me.chk_anamnese.Name = "chk_anamnese"
        Me.chk_anamnese.Size = New System.Drawing.Size(207, 17)
        Me.chk_anamnese.TabIndex = 0
        Me.chk_anamnese.Text = "Anamnèse, histoires du patient, HDLM"
        Me.chk_anamnese.UseVisualStyleBackColor = True
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.Location = New System.Drawing.Point(246, 232)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Cancel.TabIndex = 1
        Me.Btn_Cancel.Text = "Annuler"
        Me.Btn_Cancel.UseVisualStyleBackColor = True
        '
        'Btn_Print
        '
        Me.Btn_Print.Location = New System.Drawing.Point(165, 232)
        Me.Btn_Print.Name = "Btn_Print"
        Me.Btn_Print.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Print.TabIndex = 2
        Me.Btn_Print.Text = "Imprimer"
        Me.Btn_Print.UseVisualStyleBackColor = True
        '
        'Btn_Appliquer
        '
        Me.Btn_Appliquer.Location = New System.Drawing.Point(327, 231)
        Me.Btn_Appliquer.Name = "Btn_Appliquer"
        Me.Btn_Appliquer.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Appliquer.TabIndex = 3
        Me.Btn_Appliquer.Text = "Appliquer"
        Me.Btn_Appliquer.UseVisualStyleBackColor = True
        '
        'PrintRTF
        '
        Me.PrintRTF.Location = New System.Drawing.Point(12, 235)
        Me.PrintRTF.Name = "PrintRTF"
        Me.PrintRTF.Size = New System.Drawing.Size(12, 19)
        Me.PrintRTF.TabIndex = 61
        Me.PrintRTF.Text = ""
        Me.PrintRTF.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'noRTF
        '
        Me.noRTF.Location = New System.Drawing.Point(31, 235)
        Me.noRTF.Name = "noRTF"
        Me.noRTF.Size = New System.Drawing.Size(30, 18)
        Me.noRTF.TabIndex = 62
        Me.noRTF.Text = ""
        Me.noRTF.Visible = False
        '
        'Chk_bilan
        '
        Me.Chk_bilan.AutoSize = True
        Me.Chk_bilan.Location = New System.Drawing.Point(19, 110)
        Me.Chk_bilan.Name = "Chk_bilan"
        Me.Chk_bilan.Size = New System.Drawing.Size(101, 17)
        Me.Chk_bilan.TabIndex = 6
        Me.Chk_bilan.Text = "Résultats Bilans"
        Me.Chk_bilan.UseVisualStyleBackColor = True
        '
        'PrintBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 267)
        Me.Controls.Add(Me.noRTF)
        Me.Controls.Add(Me.PrintRTF)
        Me.Controls.Add(Me.Btn_Appliquer)
        Me.Controls.Add(Me.Btn_Print)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.Controls.Add(Me.TabPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrintBox"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Préparation de l'impression des notes à propos du patient"
        Me.TopMost = True
        Me.TabPrint.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabPrint As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Btn_Cancel As Button
    Friend WithEvents Btn_Print As Button
    Friend WithEvents Btn_Appliquer As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chk_demande As CheckBox
    Friend WithEvents chk_diachronie As CheckBox
    Friend WithEvents chk_anamnese As CheckBox
    Friend WithEvents PrintRTF As RichTextBoxPrintCtrl.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents noRTF As RichTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents MaskedTextBoxNseances As MaskedTextBox
    Friend WithEvents chk_synchronie As CheckBox
    Friend WithEvents Chk_bilan As CheckBox
End Class
