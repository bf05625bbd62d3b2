<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMigration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMigration))
        Me.ProgressBar_MigrationDSM = New System.Windows.Forms.ProgressBar()
        Me.Button_migrationDSM = New System.Windows.Forms.Button()
        Me.TextBox_Info = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ProgressBar_MigrationDSM
        '
        Me.ProgressBar_MigrationDSM.Location = New System.Drawing.Point(12, 84)
        Me.ProgressBar_MigrationDSM.Name = "ProgressBar_MigrationDSM"
        Me.ProgressBar_MigrationDSM.Size = New System.Drawing.Size(572, 23)
        Me.ProgressBar_MigrationDSM.TabIndex = 0
        '
        'Button_migrationDSM
        '
        Me.Button_migrationDSM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_migrationDSM.Location = New System.Drawing.Point(12, 121)
        Me.Button_migrationDSM.MaximumSize = New System.Drawing.Size(572, 23)
        Me.Button_migrationDSM.MinimumSize = New System.Drawing.Size(572, 23)
        Me.Button_migrationDSM.Name = "Button_migrationDSM"
        Me.Button_migrationDSM.Size = New System.Drawing.Size(572, 23)
        Me.Button_migrationDSM.TabIndex = 1
        Me.Button_migrationDSM.Text = "Migration du référentiel existant (DSM IV) vers le nouveau (DSM V)"
        Me.Button_migrationDSM.UseVisualStyleBackColor = True
        '
        'TextBox_Info
        '
        Me.TextBox_Info.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_Info.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Info.Location = New System.Drawing.Point(12, 12)
        Me.TextBox_Info.Multiline = True
        Me.TextBox_Info.Name = "TextBox_Info"
        Me.TextBox_Info.ReadOnly = True
        Me.TextBox_Info.Size = New System.Drawing.Size(572, 66)
        Me.TextBox_Info.TabIndex = 2
        Me.TextBox_Info.Text = resources.GetString("TextBox_Info.Text")
        '
        'FormMigration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 156)
        Me.Controls.Add(Me.TextBox_Info)
        Me.Controls.Add(Me.Button_migrationDSM)
        Me.Controls.Add(Me.ProgressBar_MigrationDSM)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormMigration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mise à jour du référentiel Diagnostic"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ProgressBar_MigrationDSM As System.Windows.Forms.ProgressBar
    Friend WithEvents Button_migrationDSM As System.Windows.Forms.Button
    Friend WithEvents TextBox_Info As System.Windows.Forms.TextBox
End Class
