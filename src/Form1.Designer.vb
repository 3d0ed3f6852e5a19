<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnApprouve = New System.Windows.Forms.Button
        Me.btnDesapprouve = New System.Windows.Forms.Button
        Me.txt_DossierActuel = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbChoixVersion = New System.Windows.Forms.ComboBox
        Me.btnAide = New System.Windows.Forms.Button
        Me.Pict1 = New System.Windows.Forms.PictureBox
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnApprouve
        '
        Me.btnApprouve.Enabled = False
        Me.btnApprouve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApprouve.Location = New System.Drawing.Point(26, 46)
        Me.btnApprouve.Name = "btnApprouve"
        Me.btnApprouve.Size = New System.Drawing.Size(100, 28)
        Me.btnApprouve.TabIndex = 2
        Me.btnApprouve.Text = "Approuver"
        Me.ToolTip1.SetToolTip(Me.btnApprouve, "Approuver le dossier actuel pour l'exécution de code VBA")
        Me.btnApprouve.UseVisualStyleBackColor = True
        '
        'btnDesapprouve
        '
        Me.btnDesapprouve.Enabled = False
        Me.btnDesapprouve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesapprouve.Location = New System.Drawing.Point(360, 46)
        Me.btnDesapprouve.Name = "btnDesapprouve"
        Me.btnDesapprouve.Size = New System.Drawing.Size(100, 28)
        Me.btnDesapprouve.TabIndex = 3
        Me.btnDesapprouve.Text = "Désapprouver"
        Me.ToolTip1.SetToolTip(Me.btnDesapprouve, "Désapprouver le dossier actuel pour l'exécution de code VBA")
        Me.btnDesapprouve.UseVisualStyleBackColor = True
        '
        'txt_DossierActuel
        '
        Me.txt_DossierActuel.Location = New System.Drawing.Point(12, 12)
        Me.txt_DossierActuel.Name = "txt_DossierActuel"
        Me.txt_DossierActuel.ReadOnly = True
        Me.txt_DossierActuel.Size = New System.Drawing.Size(461, 20)
        Me.txt_DossierActuel.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txt_DossierActuel, "Dossier actuel de l'application")
        '
        'cmbChoixVersion
        '
        Me.cmbChoixVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChoixVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbChoixVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbChoixVersion.FormattingEnabled = True
        Me.cmbChoixVersion.Items.AddRange(New Object() {"2007", "2010", "2013", "2016"})
        Me.cmbChoixVersion.Location = New System.Drawing.Point(188, 47)
        Me.cmbChoixVersion.Name = "cmbChoixVersion"
        Me.cmbChoixVersion.Size = New System.Drawing.Size(85, 21)
        Me.cmbChoixVersion.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbChoixVersion, "Version d'Access où appliquer une approbation.")
        '
        'btnAide
        '
        Me.btnAide.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAide.Location = New System.Drawing.Point(299, 47)
        Me.btnAide.Name = "btnAide"
        Me.btnAide.Size = New System.Drawing.Size(35, 27)
        Me.btnAide.TabIndex = 0
        Me.btnAide.Text = "?"
        Me.ToolTip1.SetToolTip(Me.btnAide, "Aide")
        Me.btnAide.UseVisualStyleBackColor = True
        '
        'Pict1
        '
        Me.Pict1.Image = CType(resources.GetObject("Pict1.Image"), System.Drawing.Image)
        Me.Pict1.Location = New System.Drawing.Point(160, 46)
        Me.Pict1.Name = "Pict1"
        Me.Pict1.Size = New System.Drawing.Size(22, 25)
        Me.Pict1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pict1.TabIndex = 5
        Me.Pict1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Pict1, "Choix de version d'Access où appliquer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "l'approbation d'exécution VBA;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "utiliser la l" & _
                "iste déroulante de choix à droite.")
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 91)
        Me.Controls.Add(Me.Pict1)
        Me.Controls.Add(Me.btnAide)
        Me.Controls.Add(Me.cmbChoixVersion)
        Me.Controls.Add(Me.txt_DossierActuel)
        Me.Controls.Add(Me.btnDesapprouve)
        Me.Controls.Add(Me.btnApprouve)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Approuve Dossier - Access VBA"
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnApprouve As System.Windows.Forms.Button
    Friend WithEvents btnDesapprouve As System.Windows.Forms.Button
    Friend WithEvents txt_DossierActuel As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbChoixVersion As System.Windows.Forms.ComboBox
    Friend WithEvents btnAide As System.Windows.Forms.Button
    Friend WithEvents Pict1 As System.Windows.Forms.PictureBox

End Class
