Option Compare Text

Partial Class frmErreur
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txt_numero As System.Windows.Forms.Label
    Friend WithEvents txt_erreur As System.Windows.Forms.Label
    Friend WithEvents txt_origine As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form. 
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button
        Me.txt_numero = New System.Windows.Forms.Label
        Me.txt_erreur = New System.Windows.Forms.Label
        Me.txt_origine = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.GrayText
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(128, 208)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(160, 24)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "&Reprendre"
        '
        'txt_numero
        '
        Me.txt_numero.BackColor = System.Drawing.SystemColors.GrayText
        Me.txt_numero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_numero.ForeColor = System.Drawing.Color.Blue
        Me.txt_numero.Location = New System.Drawing.Point(80, 152)
        Me.txt_numero.Name = "txt_numero"
        Me.txt_numero.Size = New System.Drawing.Size(64, 24)
        Me.txt_numero.TabIndex = 1
        Me.txt_numero.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_erreur
        '
        Me.txt_erreur.BackColor = System.Drawing.SystemColors.GrayText
        Me.txt_erreur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_erreur.ForeColor = System.Drawing.Color.Blue
        Me.txt_erreur.Location = New System.Drawing.Point(152, 144)
        Me.txt_erreur.Name = "txt_erreur"
        Me.txt_erreur.Size = New System.Drawing.Size(408, 40)
        Me.txt_erreur.TabIndex = 2
        Me.txt_erreur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_origine
        '
        Me.txt_origine.BackColor = System.Drawing.SystemColors.GrayText
        Me.txt_origine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_origine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_origine.Location = New System.Drawing.Point(80, 80)
        Me.txt_origine.Name = "txt_origine"
        Me.txt_origine.Size = New System.Drawing.Size(480, 40)
        Me.txt_origine.TabIndex = 3
        Me.txt_origine.Text = "Pour continuer, cliquez sur reprendre et vérifiez ce que vous avez entré, si l'er" & _
        "reur persiste notez-là, cliquez sur Terminer et appelez la maintenance, merci"
        Me.txt_origine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.GrayText
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(328, 208)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(160, 24)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "&Terminer"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Red
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(80, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(480, 48)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Un incident technique, probablement sans gravité, vient de se produire, veuillez " & _
        "lire attentivement les lignes ci-dessous."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmErreur
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(608, 266)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txt_origine)
        Me.Controls.Add(Me.txt_erreur)
        Me.Controls.Add(Me.txt_numero)
        Me.Controls.Add(Me.Button1)
        Me.Name = "frmErreur"
        Me.Text = "Gestion des erreurs"
        Me.ResumeLayout(False)

    End Sub

End Class
