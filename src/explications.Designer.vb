<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class explications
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(explications))
        Me.RT_explication = New System.Windows.Forms.RichTextBox()
        Me.Btn_youtube = New System.Windows.Forms.Button()
        Me.Btn_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RT_explication
        '
        Me.RT_explication.Location = New System.Drawing.Point(5, 13)
        Me.RT_explication.Name = "RT_explication"
        Me.RT_explication.Size = New System.Drawing.Size(475, 229)
        Me.RT_explication.TabIndex = 0
        Me.RT_explication.Text = ""
        '
        'Btn_youtube
        '
        Me.Btn_youtube.Image = CType(resources.GetObject("Btn_youtube.Image"), System.Drawing.Image)
        Me.Btn_youtube.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_youtube.Location = New System.Drawing.Point(5, 241)
        Me.Btn_youtube.Name = "Btn_youtube"
        Me.Btn_youtube.Size = New System.Drawing.Size(121, 30)
        Me.Btn_youtube.TabIndex = 1
        Me.Btn_youtube.Text = "Formation vidéo"
        Me.Btn_youtube.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_youtube.UseVisualStyleBackColor = True
        '
        'Btn_OK
        '
        Me.Btn_OK.Location = New System.Drawing.Point(358, 241)
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.Size = New System.Drawing.Size(122, 30)
        Me.Btn_OK.TabIndex = 2
        Me.Btn_OK.Text = "OK, j'ai compris"
        Me.Btn_OK.UseVisualStyleBackColor = True
        '
        'explications
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(488, 276)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.Btn_youtube)
        Me.Controls.Add(Me.RT_explication)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "explications"
        Me.Text = "Assistance VelriNix"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RT_explication As RichTextBox
    Friend WithEvents Btn_youtube As Button
    Friend WithEvents Btn_OK As Button
End Class
