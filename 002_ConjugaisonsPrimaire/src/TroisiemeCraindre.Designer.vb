<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TroisiemeCraindre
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
    'Peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TroisiemeCraindre))
        Me.infinitif = New System.Windows.Forms.Label
        Me.present = New System.Windows.Forms.Button
        Me.Conjugaison = New System.Windows.Forms.RichTextBox
        Me.imparfait = New System.Windows.Forms.Button
        Me.futur = New System.Windows.Forms.Button
        Me.imperatif = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.participe = New System.Windows.Forms.Label
        Me.FuturAnterieur = New System.Windows.Forms.Button
        Me.PasseAnterieur = New System.Windows.Forms.Button
        Me.PlusParfait = New System.Windows.Forms.Button
        Me.PasseCompose = New System.Windows.Forms.Button
        Me.PasseSimple = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.radical = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Verbes = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'infinitif
        '
        Me.infinitif.AutoSize = True
        Me.infinitif.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.infinitif.Location = New System.Drawing.Point(12, 40)
        Me.infinitif.Name = "infinitif"
        Me.infinitif.Size = New System.Drawing.Size(86, 24)
        Me.infinitif.TabIndex = 1
        Me.infinitif.Text = "craindre"
        '
        'present
        '
        Me.present.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.present.Location = New System.Drawing.Point(402, 117)
        Me.present.Name = "present"
        Me.present.Size = New System.Drawing.Size(100, 36)
        Me.present.TabIndex = 3
        Me.present.Text = "Présent"
        Me.present.UseVisualStyleBackColor = True
        '
        'Conjugaison
        '
        Me.Conjugaison.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Conjugaison.Location = New System.Drawing.Point(5, 118)
        Me.Conjugaison.Name = "Conjugaison"
        Me.Conjugaison.Size = New System.Drawing.Size(390, 198)
        Me.Conjugaison.TabIndex = 4
        Me.Conjugaison.Text = ""
        '
        'imparfait
        '
        Me.imparfait.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imparfait.Location = New System.Drawing.Point(402, 171)
        Me.imparfait.Name = "imparfait"
        Me.imparfait.Size = New System.Drawing.Size(100, 36)
        Me.imparfait.TabIndex = 7
        Me.imparfait.Text = "Imparfait"
        Me.imparfait.UseVisualStyleBackColor = True
        '
        'futur
        '
        Me.futur.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.futur.Location = New System.Drawing.Point(402, 225)
        Me.futur.Name = "futur"
        Me.futur.Size = New System.Drawing.Size(100, 36)
        Me.futur.TabIndex = 8
        Me.futur.Text = "Futur"
        Me.futur.UseVisualStyleBackColor = True
        '
        'imperatif
        '
        Me.imperatif.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imperatif.Location = New System.Drawing.Point(402, 279)
        Me.imperatif.Name = "imperatif"
        Me.imperatif.Size = New System.Drawing.Size(100, 36)
        Me.imperatif.TabIndex = 9
        Me.imperatif.Text = "Impératif"
        Me.imperatif.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label3.Location = New System.Drawing.Point(308, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 25)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Participe passé"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 24)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Verbe"
        '
        'participe
        '
        Me.participe.AutoSize = True
        Me.participe.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.participe.Location = New System.Drawing.Point(308, 40)
        Me.participe.Name = "participe"
        Me.participe.Size = New System.Drawing.Size(62, 24)
        Me.participe.TabIndex = 43
        Me.participe.Text = "craint"
        '
        'FuturAnterieur
        '
        Me.FuturAnterieur.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FuturAnterieur.Location = New System.Drawing.Point(510, 333)
        Me.FuturAnterieur.Name = "FuturAnterieur"
        Me.FuturAnterieur.Size = New System.Drawing.Size(166, 36)
        Me.FuturAnterieur.TabIndex = 48
        Me.FuturAnterieur.Text = "Futur antérieur"
        Me.FuturAnterieur.UseVisualStyleBackColor = True
        '
        'PasseAnterieur
        '
        Me.PasseAnterieur.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasseAnterieur.Location = New System.Drawing.Point(510, 280)
        Me.PasseAnterieur.Name = "PasseAnterieur"
        Me.PasseAnterieur.Size = New System.Drawing.Size(166, 36)
        Me.PasseAnterieur.TabIndex = 47
        Me.PasseAnterieur.Text = "Passé antérieur"
        Me.PasseAnterieur.UseVisualStyleBackColor = True
        '
        'PlusParfait
        '
        Me.PlusParfait.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlusParfait.Location = New System.Drawing.Point(510, 226)
        Me.PlusParfait.Name = "PlusParfait"
        Me.PlusParfait.Size = New System.Drawing.Size(166, 36)
        Me.PlusParfait.TabIndex = 46
        Me.PlusParfait.Text = "Plus que parfait"
        Me.PlusParfait.UseVisualStyleBackColor = True
        '
        'PasseCompose
        '
        Me.PasseCompose.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasseCompose.Location = New System.Drawing.Point(510, 172)
        Me.PasseCompose.Name = "PasseCompose"
        Me.PasseCompose.Size = New System.Drawing.Size(166, 36)
        Me.PasseCompose.TabIndex = 45
        Me.PasseCompose.Text = "Passé composé"
        Me.PasseCompose.UseVisualStyleBackColor = True
        '
        'PasseSimple
        '
        Me.PasseSimple.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasseSimple.Location = New System.Drawing.Point(508, 118)
        Me.PasseSimple.Name = "PasseSimple"
        Me.PasseSimple.Size = New System.Drawing.Size(166, 36)
        Me.PasseSimple.TabIndex = 44
        Me.PasseSimple.Text = "Passé simple"
        Me.PasseSimple.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Location = New System.Drawing.Point(166, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 25)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Radical"
        '
        'radical
        '
        Me.radical.AutoSize = True
        Me.radical.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radical.Location = New System.Drawing.Point(166, 40)
        Me.radical.Name = "radical"
        Me.radical.Size = New System.Drawing.Size(45, 24)
        Me.radical.TabIndex = 49
        Me.radical.Text = "crai"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label4.Location = New System.Drawing.Point(469, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(217, 25)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Verbes suivant ce modèle"
        '
        'Verbes
        '
        Me.Verbes.BackColor = System.Drawing.SystemColors.Info
        Me.Verbes.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Verbes.FormattingEnabled = True
        Me.Verbes.Items.AddRange(New Object() {"craindre", "contraindre", "plaindre"})
        Me.Verbes.Location = New System.Drawing.Point(474, 40)
        Me.Verbes.Name = "Verbes"
        Me.Verbes.Size = New System.Drawing.Size(200, 35)
        Me.Verbes.TabIndex = 52
        '
        'TroisiemeCraindre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(697, 383)
        Me.Controls.Add(Me.Verbes)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.radical)
        Me.Controls.Add(Me.FuturAnterieur)
        Me.Controls.Add(Me.PasseAnterieur)
        Me.Controls.Add(Me.PlusParfait)
        Me.Controls.Add(Me.PasseCompose)
        Me.Controls.Add(Me.PasseSimple)
        Me.Controls.Add(Me.participe)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.imperatif)
        Me.Controls.Add(Me.futur)
        Me.Controls.Add(Me.imparfait)
        Me.Controls.Add(Me.Conjugaison)
        Me.Controls.Add(Me.present)
        Me.Controls.Add(Me.infinitif)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TroisiemeCraindre"
        Me.Text = "Verbes du troisième groupe : Craindre"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents infinitif As System.Windows.Forms.Label
    Friend WithEvents present As System.Windows.Forms.Button
    Friend WithEvents Conjugaison As System.Windows.Forms.RichTextBox
    Friend WithEvents imparfait As System.Windows.Forms.Button
    Friend WithEvents futur As System.Windows.Forms.Button
    Friend WithEvents imperatif As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents participe As System.Windows.Forms.Label
    Friend WithEvents FuturAnterieur As System.Windows.Forms.Button
    Friend WithEvents PasseAnterieur As System.Windows.Forms.Button
    Friend WithEvents PlusParfait As System.Windows.Forms.Button
    Friend WithEvents PasseCompose As System.Windows.Forms.Button
    Friend WithEvents PasseSimple As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents radical As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Verbes As System.Windows.Forms.ComboBox
End Class
