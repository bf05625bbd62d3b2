<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutocompleteSource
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutocompleteSource))
        Me.BtnSaveExit = New System.Windows.Forms.Button()
        Me.ListBoxCollection = New System.Windows.Forms.ListBox()
        Me.TextBoxSaisie = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BtnSaveExit
        '
        Me.BtnSaveExit.Location = New System.Drawing.Point(13, 289)
        Me.BtnSaveExit.Name = "BtnSaveExit"
        Me.BtnSaveExit.Size = New System.Drawing.Size(314, 23)
        Me.BtnSaveExit.TabIndex = 0
        Me.BtnSaveExit.Text = "Sauvegarder et Quitter"
        Me.BtnSaveExit.UseVisualStyleBackColor = True
        '
        'ListBoxCollection
        '
        Me.ListBoxCollection.FormattingEnabled = True
        Me.ListBoxCollection.Location = New System.Drawing.Point(13, 62)
        Me.ListBoxCollection.Name = "ListBoxCollection"
        Me.ListBoxCollection.Size = New System.Drawing.Size(314, 199)
        Me.ListBoxCollection.TabIndex = 1
        '
        'TextBoxSaisie
        '
        Me.TextBoxSaisie.Location = New System.Drawing.Point(13, 35)
        Me.TextBoxSaisie.Name = "TextBoxSaisie"
        Me.TextBoxSaisie.Size = New System.Drawing.Size(314, 20)
        Me.TextBoxSaisie.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(72, 264)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(195, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Double cliquez sur l'élément à supprimer"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(257, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Saisissez votre texte (puis pressez la touche Entrée) :"
        '
        'AutocompleteSource
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 324)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxSaisie)
        Me.Controls.Add(Me.ListBoxCollection)
        Me.Controls.Add(Me.BtnSaveExit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AutocompleteSource"
        Me.Text = "Personnalisez votre saisie semi-automatique"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnSaveExit As System.Windows.Forms.Button
    Friend WithEvents ListBoxCollection As System.Windows.Forms.ListBox
    Friend WithEvents TextBoxSaisie As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
