Partial Class couleurs
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents LTEXTES As System.Windows.Forms.Label
    Friend WithEvents LBOITES As System.Windows.Forms.Label
    Friend WithEvents LLISTES As System.Windows.Forms.Label
    Friend WithEvents LBOUTONS As System.Windows.Forms.Label
    Friend WithEvents LGROUPES As System.Windows.Forms.Label
    Friend WithEvents LPANNEAUX As System.Windows.Forms.Label
    Friend WithEvents LLABELS As System.Windows.Forms.Label
    'REMARQUE: la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LTEXTES = New System.Windows.Forms.Label
        Me.LBOITES = New System.Windows.Forms.Label
        Me.LLISTES = New System.Windows.Forms.Label
        Me.LBOUTONS = New System.Windows.Forms.Label
        Me.LGROUPES = New System.Windows.Forms.Label
        Me.LPANNEAUX = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.LLABELS = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Corigine = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LTEXTES
        '
        Me.LTEXTES.BackColor = System.Drawing.SystemColors.ControlDark
        Me.LTEXTES.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTEXTES.ForeColor = System.Drawing.Color.White
        Me.LTEXTES.Location = New System.Drawing.Point(336, 200)
        Me.LTEXTES.Name = "LTEXTES"
        Me.LTEXTES.Size = New System.Drawing.Size(96, 56)
        Me.LTEXTES.TabIndex = 7
        Me.LTEXTES.Text = "TEXTES"
        Me.LTEXTES.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LBOITES
        '
        Me.LBOITES.BackColor = System.Drawing.SystemColors.ControlDark
        Me.LBOITES.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBOITES.ForeColor = System.Drawing.Color.White
        Me.LBOITES.Location = New System.Drawing.Point(32, 24)
        Me.LBOITES.Name = "LBOITES"
        Me.LBOITES.Size = New System.Drawing.Size(96, 56)
        Me.LBOITES.TabIndex = 1
        Me.LBOITES.Text = "FONDS D'ECRAN"
        Me.LBOITES.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LLISTES
        '
        Me.LLISTES.BackColor = System.Drawing.SystemColors.ControlDark
        Me.LLISTES.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LLISTES.ForeColor = System.Drawing.Color.White
        Me.LLISTES.Location = New System.Drawing.Point(184, 24)
        Me.LLISTES.Name = "LLISTES"
        Me.LLISTES.Size = New System.Drawing.Size(96, 56)
        Me.LLISTES.TabIndex = 4
        Me.LLISTES.Text = "LISTES"
        Me.LLISTES.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LBOUTONS
        '
        Me.LBOUTONS.BackColor = System.Drawing.SystemColors.ControlDark
        Me.LBOUTONS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBOUTONS.ForeColor = System.Drawing.Color.White
        Me.LBOUTONS.Location = New System.Drawing.Point(336, 24)
        Me.LBOUTONS.Name = "LBOUTONS"
        Me.LBOUTONS.Size = New System.Drawing.Size(96, 56)
        Me.LBOUTONS.TabIndex = 5
        Me.LBOUTONS.Text = "BOUTONS"
        Me.LBOUTONS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LGROUPES
        '
        Me.LGROUPES.BackColor = System.Drawing.SystemColors.ControlDark
        Me.LGROUPES.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LGROUPES.ForeColor = System.Drawing.Color.White
        Me.LGROUPES.Location = New System.Drawing.Point(24, 200)
        Me.LGROUPES.Name = "LGROUPES"
        Me.LGROUPES.Size = New System.Drawing.Size(96, 56)
        Me.LGROUPES.TabIndex = 3
        Me.LGROUPES.Text = "GROUPES DE BOUTONS"
        Me.LGROUPES.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LPANNEAUX
        '
        Me.LPANNEAUX.BackColor = System.Drawing.SystemColors.ControlDark
        Me.LPANNEAUX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPANNEAUX.ForeColor = System.Drawing.Color.White
        Me.LPANNEAUX.Location = New System.Drawing.Point(24, 120)
        Me.LPANNEAUX.Name = "LPANNEAUX"
        Me.LPANNEAUX.Size = New System.Drawing.Size(96, 56)
        Me.LPANNEAUX.TabIndex = 2
        Me.LPANNEAUX.Text = "CADRES"
        Me.LPANNEAUX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ColorDialog1
        '
        Me.ColorDialog1.Color = System.Drawing.SystemColors.ControlLight
        Me.ColorDialog1.ShowHelp = True
        '
        'LLABELS
        '
        Me.LLABELS.BackColor = System.Drawing.SystemColors.ControlDark
        Me.LLABELS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LLABELS.ForeColor = System.Drawing.Color.White
        Me.LLABELS.Location = New System.Drawing.Point(336, 120)
        Me.LLABELS.Name = "LLABELS"
        Me.LLABELS.Size = New System.Drawing.Size(96, 56)
        Me.LLABELS.TabIndex = 6
        Me.LLABELS.Text = "TITRES"
        Me.LLABELS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(200, 280)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 24)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "&Enregistrer"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(312, 280)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 24)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "&Abandonner"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(168, 128)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(112, 64)
        Me.Button3.TabIndex = 11
        Me.Button3.TabStop = False
        Me.Button3.Text = "Faites glisser la souris sur la couleur à modifier"
        '
        'Corigine
        '
        Me.Corigine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Corigine.Location = New System.Drawing.Point(32, 280)
        Me.Corigine.Name = "Corigine"
        Me.Corigine.Size = New System.Drawing.Size(136, 24)
        Me.Corigine.TabIndex = 10
        Me.Corigine.Text = "Couleurs d'origine"
        '
        'couleurs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(464, 330)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Corigine, Me.Button3, Me.Button2, Me.Button1, Me.LLABELS, Me.LPANNEAUX, Me.LGROUPES, Me.LBOUTONS, Me.LLISTES, Me.LBOITES, Me.LTEXTES})
        Me.Location = New System.Drawing.Point(50, 50)
        Me.Name = "couleurs"
        Me.Text = "Couleurs"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Corigine As System.Windows.Forms.Button

End Class
