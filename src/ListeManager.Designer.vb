<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListeManager
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ListeManager))
        Me.DataGridList = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.Btn1 = New System.Windows.Forms.Button()
        CType(Me.DataGridList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridList
        '
        Me.DataGridList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridList.Location = New System.Drawing.Point(2, 68)
        Me.DataGridList.MultiSelect = False
        Me.DataGridList.Name = "DataGridList"
        Me.DataGridList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridList.RowHeadersVisible = False
        Me.DataGridList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.DataGridList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridList.Size = New System.Drawing.Size(237, 264)
        Me.DataGridList.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.ma3
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(164, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 49)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Actualiser"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.Image = My.Resources.Resources.ma
        Me.BtnDel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDel.Location = New System.Drawing.Point(83, 12)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(75, 50)
        Me.BtnDel.TabIndex = 4
        Me.BtnDel.Text = "Supprimer"
        Me.BtnDel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'Btn1
        '
        Me.Btn1.Image = My.Resources.Resources.ma2
        Me.Btn1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btn1.Location = New System.Drawing.Point(2, 12)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Size = New System.Drawing.Size(75, 50)
        Me.Btn1.TabIndex = 1
        Me.Btn1.Text = "Créer"
        Me.Btn1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Btn1.UseVisualStyleBackColor = True
        '
        'ListeManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(249, 344)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.Btn1)
        Me.Controls.Add(Me.DataGridList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ListeManager"
        Me.Text = "Gestion des Origines"
        CType(Me.DataGridList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridList As System.Windows.Forms.DataGridView
    Friend WithEvents Btn1 As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
