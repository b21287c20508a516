Partial Public Class TARIFS
    Inherits System.Windows.Forms.Form

    'La méthode substituée Dispose du formulaire pour nettoyer la liste des composants.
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form.
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents Cquitter As System.Windows.Forms.Button
    Friend WithEvents btn_ajouter As System.Windows.Forms.Button
    Friend WithEvents btn_supprimer As System.Windows.Forms.Button
    Friend WithEvents btn_modifier As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TARIFS))
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Cquitter = New System.Windows.Forms.Button
        Me.btn_ajouter = New System.Windows.Forms.Button
        Me.btn_supprimer = New System.Windows.Forms.Button
        Me.btn_modifier = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.AutoArrange = False
        Me.ListView1.HoverSelection = True
        Me.ListView1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ListView1.Location = New System.Drawing.Point(8, 16)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(768, 464)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Cquitter
        '
        Me.Cquitter.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Cquitter.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cquitter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cquitter.Image = CType(resources.GetObject("Cquitter.Image"), System.Drawing.Image)
        Me.Cquitter.Location = New System.Drawing.Point(720, 488)
        Me.Cquitter.Name = "Cquitter"
        Me.Cquitter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cquitter.Size = New System.Drawing.Size(57, 53)
        Me.Cquitter.TabIndex = 10
        Me.Cquitter.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cquitter.UseVisualStyleBackColor = False
        '
        'btn_ajouter
        '
        Me.btn_ajouter.Location = New System.Drawing.Point(368, 512)
        Me.btn_ajouter.Name = "btn_ajouter"
        Me.btn_ajouter.Size = New System.Drawing.Size(88, 24)
        Me.btn_ajouter.TabIndex = 11
        Me.btn_ajouter.Text = "&Ajouter"
        '
        'btn_supprimer
        '
        Me.btn_supprimer.Location = New System.Drawing.Point(472, 512)
        Me.btn_supprimer.Name = "btn_supprimer"
        Me.btn_supprimer.Size = New System.Drawing.Size(96, 24)
        Me.btn_supprimer.TabIndex = 12
        Me.btn_supprimer.Text = "&Supprimer"
        '
        'btn_modifier
        '
        Me.btn_modifier.Location = New System.Drawing.Point(584, 512)
        Me.btn_modifier.Name = "btn_modifier"
        Me.btn_modifier.Size = New System.Drawing.Size(96, 24)
        Me.btn_modifier.TabIndex = 13
        Me.btn_modifier.Text = "&Modifier"
        '
        'TARIFS
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 562)
        Me.Controls.Add(Me.btn_modifier)
        Me.Controls.Add(Me.btn_supprimer)
        Me.Controls.Add(Me.btn_ajouter)
        Me.Controls.Add(Me.Cquitter)
        Me.Controls.Add(Me.ListView1)
        Me.Name = "TARIFS"
        Me.ShowInTaskbar = False
        Me.Text = "TARIFS"
        Me.ResumeLayout(False)

    End Sub

End Class
