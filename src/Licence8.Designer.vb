<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Licence8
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
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.LblCle = New System.Windows.Forms.Label()
        Me.TxtCle = New System.Windows.Forms.TextBox()
        Me.BtnActivation = New System.Windows.Forms.Button()
        Me.LinkObtenirCle = New System.Windows.Forms.LinkLabel()
        Me.GroupTelephone = New System.Windows.Forms.GroupBox()
        Me.LblUID = New System.Windows.Forms.Label()
        Me.TxtUID = New System.Windows.Forms.TextBox()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.LblCode = New System.Windows.Forms.Label()
        Me.TxtCode = New System.Windows.Forms.TextBox()
        Me.BtnTelephone = New System.Windows.Forms.Button()
        Me.BtnFermer = New System.Windows.Forms.Button()
        Me.GroupTelephone.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblInfo
        '
        Me.LblInfo.Location = New System.Drawing.Point(12, 9)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(396, 30)
        Me.LblInfo.TabIndex = 0
        Me.LblInfo.Text = "Entrez votre clé d'activation obtenue sur le site officiel de VelriNix."
        '
        'LblCle
        '
        Me.LblCle.AutoSize = True
        Me.LblCle.Location = New System.Drawing.Point(12, 45)
        Me.LblCle.Name = "LblCle"
        Me.LblCle.Size = New System.Drawing.Size(160, 13)
        Me.LblCle.TabIndex = 1
        Me.LblCle.Text = "Entrez votre clé d'activation* :"
        '
        'TxtCle
        '
        Me.TxtCle.Location = New System.Drawing.Point(12, 62)
        Me.TxtCle.Name = "TxtCle"
        Me.TxtCle.Size = New System.Drawing.Size(280, 20)
        Me.TxtCle.TabIndex = 2
        '
        'BtnActivation
        '
        Me.BtnActivation.Location = New System.Drawing.Point(298, 60)
        Me.BtnActivation.Name = "BtnActivation"
        Me.BtnActivation.Size = New System.Drawing.Size(110, 23)
        Me.BtnActivation.TabIndex = 3
        Me.BtnActivation.Text = "Activation"
        Me.BtnActivation.UseVisualStyleBackColor = True
        '
        'LinkObtenirCle
        '
        Me.LinkObtenirCle.AutoSize = True
        Me.LinkObtenirCle.Location = New System.Drawing.Point(12, 88)
        Me.LinkObtenirCle.Name = "LinkObtenirCle"
        Me.LinkObtenirCle.Size = New System.Drawing.Size(150, 13)
        Me.LinkObtenirCle.TabIndex = 4
        Me.LinkObtenirCle.TabStop = True
        Me.LinkObtenirCle.Text = "Obtenir une clé d'activation"
        '
        'GroupTelephone
        '
        Me.GroupTelephone.Controls.Add(Me.LblUID)
        Me.GroupTelephone.Controls.Add(Me.TxtUID)
        Me.GroupTelephone.Controls.Add(Me.LblEmail)
        Me.GroupTelephone.Controls.Add(Me.TxtEmail)
        Me.GroupTelephone.Controls.Add(Me.LblCode)
        Me.GroupTelephone.Controls.Add(Me.TxtCode)
        Me.GroupTelephone.Controls.Add(Me.BtnTelephone)
        Me.GroupTelephone.Location = New System.Drawing.Point(12, 112)
        Me.GroupTelephone.Name = "GroupTelephone"
        Me.GroupTelephone.Size = New System.Drawing.Size(396, 128)
        Me.GroupTelephone.TabIndex = 5
        Me.GroupTelephone.TabStop = False
        Me.GroupTelephone.Text = "Activation par téléphone"
        '
        'LblUID
        '
        Me.LblUID.AutoSize = True
        Me.LblUID.Location = New System.Drawing.Point(10, 20)
        Me.LblUID.Name = "LblUID"
        Me.LblUID.Size = New System.Drawing.Size(150, 13)
        Me.LblUID.TabIndex = 0
        Me.LblUID.Text = "Identifiant de cette machine :"
        '
        'TxtUID
        '
        Me.TxtUID.Location = New System.Drawing.Point(10, 36)
        Me.TxtUID.Name = "TxtUID"
        Me.TxtUID.ReadOnly = True
        Me.TxtUID.Size = New System.Drawing.Size(376, 20)
        Me.TxtUID.TabIndex = 1
        '
        'LblEmail
        '
        Me.LblEmail.AutoSize = True
        Me.LblEmail.Location = New System.Drawing.Point(10, 66)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(80, 13)
        Me.LblEmail.TabIndex = 2
        Me.LblEmail.Text = "Votre compte :"
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(120, 63)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(266, 20)
        Me.TxtEmail.TabIndex = 3
        '
        'LblCode
        '
        Me.LblCode.AutoSize = True
        Me.LblCode.Location = New System.Drawing.Point(10, 96)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(100, 13)
        Me.LblCode.TabIndex = 4
        Me.LblCode.Text = "Code d'activation :"
        '
        'TxtCode
        '
        Me.TxtCode.Location = New System.Drawing.Point(120, 93)
        Me.TxtCode.Name = "TxtCode"
        Me.TxtCode.Size = New System.Drawing.Size(180, 20)
        Me.TxtCode.TabIndex = 5
        '
        'BtnTelephone
        '
        Me.BtnTelephone.Location = New System.Drawing.Point(306, 91)
        Me.BtnTelephone.Name = "BtnTelephone"
        Me.BtnTelephone.Size = New System.Drawing.Size(80, 23)
        Me.BtnTelephone.TabIndex = 6
        Me.BtnTelephone.Text = "Activer"
        Me.BtnTelephone.UseVisualStyleBackColor = True
        '
        'BtnFermer
        '
        Me.BtnFermer.Location = New System.Drawing.Point(333, 250)
        Me.BtnFermer.Name = "BtnFermer"
        Me.BtnFermer.Size = New System.Drawing.Size(75, 23)
        Me.BtnFermer.TabIndex = 6
        Me.BtnFermer.Text = "Fermer"
        Me.BtnFermer.UseVisualStyleBackColor = True
        '
        'Licence8
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 282)
        Me.Controls.Add(Me.BtnFermer)
        Me.Controls.Add(Me.GroupTelephone)
        Me.Controls.Add(Me.LinkObtenirCle)
        Me.Controls.Add(Me.BtnActivation)
        Me.Controls.Add(Me.TxtCle)
        Me.Controls.Add(Me.LblCle)
        Me.Controls.Add(Me.LblInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Licence8"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fenêtre d'enregistrement de VelriNix"
        Me.GroupTelephone.ResumeLayout(False)
        Me.GroupTelephone.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents LblCle As System.Windows.Forms.Label
    Friend WithEvents TxtCle As System.Windows.Forms.TextBox
    Friend WithEvents BtnActivation As System.Windows.Forms.Button
    Friend WithEvents LinkObtenirCle As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupTelephone As System.Windows.Forms.GroupBox
    Friend WithEvents LblUID As System.Windows.Forms.Label
    Friend WithEvents TxtUID As System.Windows.Forms.TextBox
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents LblCode As System.Windows.Forms.Label
    Friend WithEvents TxtCode As System.Windows.Forms.TextBox
    Friend WithEvents BtnTelephone As System.Windows.Forms.Button
    Friend WithEvents BtnFermer As System.Windows.Forms.Button
End Class
