<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MailSupport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MailSupport))
        Me.TextBoxBody = New System.Windows.Forms.TextBox()
        Me.BtnSend = New System.Windows.Forms.Button()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txthelp = New System.Windows.Forms.TextBox()
        Me.CheckBox_demandeTeleassistance = New System.Windows.Forms.CheckBox()
        Me.CheckBox_attachebackupfile = New System.Windows.Forms.CheckBox()
        Me.CheckBox_contrat = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBoxBody
        '
        Me.TextBoxBody.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBody.Location = New System.Drawing.Point(-5, 70)
        Me.TextBoxBody.Multiline = True
        Me.TextBoxBody.Name = "TextBoxBody"
        Me.TextBoxBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxBody.Size = New System.Drawing.Size(408, 259)
        Me.TextBoxBody.TabIndex = 0
        '
        'BtnSend
        '
        Me.BtnSend.Location = New System.Drawing.Point(3, 422)
        Me.BtnSend.Name = "BtnSend"
        Me.BtnSend.Size = New System.Drawing.Size(356, 31)
        Me.BtnSend.TabIndex = 1
        Me.BtnSend.Text = "Envoyer mon message"
        Me.BtnSend.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(365, 414)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(38, 39)
        Me.Button1.TabIndex = 3
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txthelp
        '
        Me.txthelp.BackColor = System.Drawing.SystemColors.Info
        Me.txthelp.Location = New System.Drawing.Point(3, 7)
        Me.txthelp.Multiline = True
        Me.txthelp.Name = "txthelp"
        Me.txthelp.ReadOnly = True
        Me.txthelp.Size = New System.Drawing.Size(400, 57)
        Me.txthelp.TabIndex = 4
        '
        'CheckBox_demandeTeleassistance
        '
        Me.CheckBox_demandeTeleassistance.AutoSize = True
        Me.CheckBox_demandeTeleassistance.Location = New System.Drawing.Point(3, 335)
        Me.CheckBox_demandeTeleassistance.Name = "CheckBox_demandeTeleassistance"
        Me.CheckBox_demandeTeleassistance.Size = New System.Drawing.Size(268, 17)
        Me.CheckBox_demandeTeleassistance.TabIndex = 5
        Me.CheckBox_demandeTeleassistance.Text = "Je souhaite profiter de mon assistance incluse (3/3)"
        Me.CheckBox_demandeTeleassistance.UseVisualStyleBackColor = True
        '
        'CheckBox_attachebackupfile
        '
        Me.CheckBox_attachebackupfile.AutoSize = True
        Me.CheckBox_attachebackupfile.ForeColor = System.Drawing.Color.Red
        Me.CheckBox_attachebackupfile.Location = New System.Drawing.Point(3, 399)
        Me.CheckBox_attachebackupfile.Name = "CheckBox_attachebackupfile"
        Me.CheckBox_attachebackupfile.Size = New System.Drawing.Size(228, 17)
        Me.CheckBox_attachebackupfile.TabIndex = 6
        Me.CheckBox_attachebackupfile.Text = "Attacher ma base de donnée sauvegardée"
        Me.CheckBox_attachebackupfile.UseVisualStyleBackColor = True
        '
        'CheckBox_contrat
        '
        Me.CheckBox_contrat.AutoSize = True
        Me.CheckBox_contrat.Location = New System.Drawing.Point(3, 358)
        Me.CheckBox_contrat.Name = "CheckBox_contrat"
        Me.CheckBox_contrat.Size = New System.Drawing.Size(414, 17)
        Me.CheckBox_contrat.TabIndex = 7
        Me.CheckBox_contrat.Text = "En cas de demande de télé-assistance, j'accepte le contrat d'utilisation du servi" & _
    "ce."
        Me.CheckBox_contrat.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(233, 375)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(170, 20)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Lire le contrat d'assistance"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'MailSupport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(407, 459)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CheckBox_contrat)
        Me.Controls.Add(Me.CheckBox_attachebackupfile)
        Me.Controls.Add(Me.CheckBox_demandeTeleassistance)
        Me.Controls.Add(Me.txthelp)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.BtnSend)
        Me.Controls.Add(Me.TextBoxBody)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "MailSupport"
        Me.Text = "Contactez le support technique"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxBody As System.Windows.Forms.TextBox
    Friend WithEvents BtnSend As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txthelp As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_demandeTeleassistance As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_attachebackupfile As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_contrat As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
