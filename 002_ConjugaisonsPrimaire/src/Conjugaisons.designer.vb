<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Conjugaisons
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Conjugaisons))
        Me.BoutonChanter = New System.Windows.Forms.Button()
        Me.DeuxiemeCG = New System.Windows.Forms.Button()
        Me.TroisiemeCG = New System.Windows.Forms.Button()
        Me.Etre = New System.Windows.Forms.Button()
        Me.Avoir = New System.Windows.Forms.Button()
        Me.PremierG = New System.Windows.Forms.GroupBox()
        Me.AutresVarbes = New System.Windows.Forms.Button()
        Me.InfoP = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.autresVerbes2 = New System.Windows.Forms.Button()
        Me.InfoD = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.InfoT = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PremierG.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'BoutonChanter
        '
        Me.BoutonChanter.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoutonChanter.Location = New System.Drawing.Point(242, 39)
        Me.BoutonChanter.Name = "BoutonChanter"
        Me.BoutonChanter.Size = New System.Drawing.Size(95, 65)
        Me.BoutonChanter.TabIndex = 0
        Me.BoutonChanter.Text = "chanter"
        Me.BoutonChanter.UseVisualStyleBackColor = True
        '
        'DeuxiemeCG
        '
        Me.DeuxiemeCG.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeuxiemeCG.Location = New System.Drawing.Point(242, 29)
        Me.DeuxiemeCG.Name = "DeuxiemeCG"
        Me.DeuxiemeCG.Size = New System.Drawing.Size(95, 65)
        Me.DeuxiemeCG.TabIndex = 2
        Me.DeuxiemeCG.Text = "finir"
        Me.DeuxiemeCG.UseVisualStyleBackColor = True
        '
        'TroisiemeCG
        '
        Me.TroisiemeCG.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TroisiemeCG.ForeColor = System.Drawing.Color.Red
        Me.TroisiemeCG.Location = New System.Drawing.Point(242, 30)
        Me.TroisiemeCG.Name = "TroisiemeCG"
        Me.TroisiemeCG.Size = New System.Drawing.Size(95, 65)
        Me.TroisiemeCG.TabIndex = 3
        Me.TroisiemeCG.Text = "verbes"
        Me.TroisiemeCG.UseVisualStyleBackColor = True
        '
        'Etre
        '
        Me.Etre.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Etre.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.Etre.Location = New System.Drawing.Point(242, 25)
        Me.Etre.Name = "Etre"
        Me.Etre.Size = New System.Drawing.Size(95, 65)
        Me.Etre.TabIndex = 5
        Me.Etre.Text = "être"
        Me.Etre.UseVisualStyleBackColor = True
        '
        'Avoir
        '
        Me.Avoir.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Avoir.ForeColor = System.Drawing.Color.Magenta
        Me.Avoir.Location = New System.Drawing.Point(17, 25)
        Me.Avoir.Name = "Avoir"
        Me.Avoir.Size = New System.Drawing.Size(95, 65)
        Me.Avoir.TabIndex = 6
        Me.Avoir.Text = "avoir"
        Me.Avoir.UseVisualStyleBackColor = True
        '
        'PremierG
        '
        Me.PremierG.Controls.Add(Me.AutresVarbes)
        Me.PremierG.Controls.Add(Me.BoutonChanter)
        Me.PremierG.Controls.Add(Me.InfoP)
        Me.PremierG.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PremierG.ForeColor = System.Drawing.Color.RoyalBlue
        Me.PremierG.Location = New System.Drawing.Point(106, 12)
        Me.PremierG.Name = "PremierG"
        Me.PremierG.Size = New System.Drawing.Size(466, 110)
        Me.PremierG.TabIndex = 9
        Me.PremierG.TabStop = False
        Me.PremierG.Text = "Verbes du premier groupe"
        '
        'AutresVarbes
        '
        Me.AutresVarbes.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutresVarbes.Location = New System.Drawing.Point(352, 39)
        Me.AutresVarbes.Name = "AutresVarbes"
        Me.AutresVarbes.Size = New System.Drawing.Size(95, 65)
        Me.AutresVarbes.TabIndex = 2
        Me.AutresVarbes.Text = "autres verbes"
        Me.AutresVarbes.UseVisualStyleBackColor = True
        '
        'InfoP
        '
        Me.InfoP.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoP.Location = New System.Drawing.Point(17, 39)
        Me.InfoP.Name = "InfoP"
        Me.InfoP.Size = New System.Drawing.Size(191, 61)
        Me.InfoP.TabIndex = 1
        Me.InfoP.Text = "Quels sont-ils ?"
        Me.InfoP.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.autresVerbes2)
        Me.GroupBox1.Controls.Add(Me.DeuxiemeCG)
        Me.GroupBox1.Controls.Add(Me.InfoD)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkGreen
        Me.GroupBox1.Location = New System.Drawing.Point(106, 142)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(466, 110)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Verbes du deuxième groupe"
        '
        'autresVerbes2
        '
        Me.autresVerbes2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.autresVerbes2.Location = New System.Drawing.Point(352, 29)
        Me.autresVerbes2.Name = "autresVerbes2"
        Me.autresVerbes2.Size = New System.Drawing.Size(95, 65)
        Me.autresVerbes2.TabIndex = 3
        Me.autresVerbes2.Text = "autres verbes"
        Me.autresVerbes2.UseVisualStyleBackColor = True
        '
        'InfoD
        '
        Me.InfoD.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoD.Location = New System.Drawing.Point(17, 33)
        Me.InfoD.Name = "InfoD"
        Me.InfoD.Size = New System.Drawing.Size(191, 61)
        Me.InfoD.TabIndex = 2
        Me.InfoD.Text = "Quels sont-ils ?"
        Me.InfoD.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.InfoT)
        Me.GroupBox2.Controls.Add(Me.TroisiemeCG)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Red
        Me.GroupBox2.Location = New System.Drawing.Point(106, 271)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(466, 110)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Verbes du troisième groupe"
        '
        'InfoT
        '
        Me.InfoT.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoT.Location = New System.Drawing.Point(17, 39)
        Me.InfoT.Name = "InfoT"
        Me.InfoT.Size = New System.Drawing.Size(191, 56)
        Me.InfoT.TabIndex = 3
        Me.InfoT.Text = "Quels sont-ils ?"
        Me.InfoT.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Avoir)
        Me.GroupBox3.Controls.Add(Me.Etre)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Magenta
        Me.GroupBox3.Location = New System.Drawing.Point(106, 387)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(466, 110)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Auxiliaires"
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(12, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(69, 68)
        Me.Button1.TabIndex = 8
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Conjugaisons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(581, 514)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PremierG)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Conjugaisons"
        Me.Text = "Conjugaisons "
        Me.PremierG.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BoutonChanter As System.Windows.Forms.Button
    Friend WithEvents DeuxiemeCG As System.Windows.Forms.Button
    Friend WithEvents TroisiemeCG As System.Windows.Forms.Button
    Friend WithEvents Etre As System.Windows.Forms.Button
    Friend WithEvents Avoir As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PremierG As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents InfoT As System.Windows.Forms.Button
    Friend WithEvents InfoD As System.Windows.Forms.Button
    Friend WithEvents InfoP As System.Windows.Forms.Button
    Friend WithEvents AutresVarbes As System.Windows.Forms.Button
    Friend WithEvents autresVerbes2 As System.Windows.Forms.Button

End Class
