<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogFacture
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.LastSeance = New System.Windows.Forms.TextBox()
        Me.LblDatestart = New System.Windows.Forms.Label()
        Me.LblDateEnd = New System.Windows.Forms.Label()
        Me.RadioDate = New System.Windows.Forms.RadioButton()
        Me.RadioNFacture = New System.Windows.Forms.RadioButton()
        Me.RadioAll = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(143, 157)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Annuler"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(57, 35)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker1.TabIndex = 2
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(57, 61)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker2.TabIndex = 3
        '
        'LastSeance
        '
        Me.LastSeance.Location = New System.Drawing.Point(219, 86)
        Me.LastSeance.Name = "LastSeance"
        Me.LastSeance.Size = New System.Drawing.Size(34, 20)
        Me.LastSeance.TabIndex = 4
        '
        'LblDatestart
        '
        Me.LblDatestart.AutoSize = True
        Me.LblDatestart.Location = New System.Drawing.Point(25, 39)
        Me.LblDatestart.Name = "LblDatestart"
        Me.LblDatestart.Size = New System.Drawing.Size(24, 13)
        Me.LblDatestart.TabIndex = 5
        Me.LblDatestart.Text = "Du "
        '
        'LblDateEnd
        '
        Me.LblDateEnd.AutoSize = True
        Me.LblDateEnd.Location = New System.Drawing.Point(25, 65)
        Me.LblDateEnd.Name = "LblDateEnd"
        Me.LblDateEnd.Size = New System.Drawing.Size(26, 13)
        Me.LblDateEnd.TabIndex = 6
        Me.LblDateEnd.Text = "Au :"
        '
        'RadioDate
        '
        Me.RadioDate.AutoSize = True
        Me.RadioDate.Location = New System.Drawing.Point(12, 12)
        Me.RadioDate.Name = "RadioDate"
        Me.RadioDate.Size = New System.Drawing.Size(182, 17)
        Me.RadioDate.TabIndex = 9
        Me.RadioDate.TabStop = True
        Me.RadioDate.Text = "Facture sur une période donnée :"
        Me.RadioDate.UseVisualStyleBackColor = True
        '
        'RadioNFacture
        '
        Me.RadioNFacture.AutoSize = True
        Me.RadioNFacture.Location = New System.Drawing.Point(12, 87)
        Me.RadioNFacture.Name = "RadioNFacture"
        Me.RadioNFacture.Size = New System.Drawing.Size(202, 17)
        Me.RadioNFacture.TabIndex = 10
        Me.RadioNFacture.TabStop = True
        Me.RadioNFacture.Text = "Facturation des n dernières séances :"
        Me.RadioNFacture.UseVisualStyleBackColor = True
        '
        'RadioAll
        '
        Me.RadioAll.AutoSize = True
        Me.RadioAll.Location = New System.Drawing.Point(12, 110)
        Me.RadioAll.Name = "RadioAll"
        Me.RadioAll.Size = New System.Drawing.Size(165, 17)
        Me.RadioAll.TabIndex = 11
        Me.RadioAll.TabStop = True
        Me.RadioAll.Text = "Editer l'ensemble des factures"
        Me.RadioAll.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 166)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Facture N°"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(73, 162)
        Me.MaskedTextBox1.Mask = "99999"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(40, 20)
        Me.MaskedTextBox1.TabIndex = 14
        Me.MaskedTextBox1.ValidatingType = GetType(Integer)
        '
        'DialogFacture
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(292, 188)
        Me.Controls.Add(Me.MaskedTextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadioAll)
        Me.Controls.Add(Me.RadioNFacture)
        Me.Controls.Add(Me.RadioDate)
        Me.Controls.Add(Me.LblDateEnd)
        Me.Controls.Add(Me.LblDatestart)
        Me.Controls.Add(Me.LastSeance)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogFacture"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dialog1"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents LastSeance As System.Windows.Forms.TextBox
    Friend WithEvents LblDatestart As System.Windows.Forms.Label
    Friend WithEvents LblDateEnd As System.Windows.Forms.Label
    Friend WithEvents RadioDate As System.Windows.Forms.RadioButton
    Friend WithEvents RadioNFacture As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As MaskedTextBox
End Class
