Option Explicit On 
Partial Public Class Form1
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

    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txt_montant As System.Windows.Forms.TextBox
    Friend WithEvents txt_kms As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_nom As System.Windows.Forms.TextBox
    Friend WithEvents txt_affaire As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmb_type As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_chevaux As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_tranche As System.Windows.Forms.ComboBox
    Friend WithEvents btn_imprimer As System.Windows.Forms.Button
    Friend WithEvents btn_effacer As System.Windows.Forms.Button
    Public WithEvents Cquitter As System.Windows.Forms.Button
    Friend WithEvents btn_calculer As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_marque As System.Windows.Forms.TextBox

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.cmb_type = New System.Windows.Forms.ComboBox
        Me.cmb_chevaux = New System.Windows.Forms.ComboBox
        Me.txt_montant = New System.Windows.Forms.TextBox
        Me.txt_kms = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_nom = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txt_affaire = New System.Windows.Forms.TextBox
        Me.btn_imprimer = New System.Windows.Forms.Button
        Me.btn_effacer = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmb_tranche = New System.Windows.Forms.ComboBox
        Me.Cquitter = New System.Windows.Forms.Button
        Me.btn_calculer = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.txt_marque = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(240, 16)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.TabIndex = 0
        '
        'cmb_type
        '
        Me.cmb_type.Location = New System.Drawing.Point(240, 56)
        Me.cmb_type.Name = "cmb_type"
        Me.cmb_type.Size = New System.Drawing.Size(200, 21)
        Me.cmb_type.TabIndex = 1
        '
        'cmb_chevaux
        '
        Me.cmb_chevaux.Location = New System.Drawing.Point(240, 96)
        Me.cmb_chevaux.Name = "cmb_chevaux"
        Me.cmb_chevaux.Size = New System.Drawing.Size(200, 21)
        Me.cmb_chevaux.TabIndex = 2
        '
        'txt_montant
        '
        Me.txt_montant.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_montant.Location = New System.Drawing.Point(216, 360)
        Me.txt_montant.Name = "txt_montant"
        Me.txt_montant.ReadOnly = True
        Me.txt_montant.Size = New System.Drawing.Size(120, 26)
        Me.txt_montant.TabIndex = 5
        Me.txt_montant.TabStop = False
        Me.txt_montant.Text = ""
        Me.txt_montant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_kms
        '
        Me.txt_kms.Location = New System.Drawing.Point(304, 184)
        Me.txt_kms.Name = "txt_kms"
        Me.txt_kms.Size = New System.Drawing.Size(88, 20)
        Me.txt_kms.TabIndex = 4
        Me.txt_kms.Text = ""
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(48, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Date du déplacement"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(48, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Type de Véhicule"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(48, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Puissance du véhicule"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(40, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(216, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Nombre de kilomètres du déplacement"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(40, 360)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Montant du remboursement"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(16, 264)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(144, 16)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Nom du collaborateur"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_nom
        '
        Me.txt_nom.Location = New System.Drawing.Point(168, 264)
        Me.txt_nom.Name = "txt_nom"
        Me.txt_nom.Size = New System.Drawing.Size(272, 20)
        Me.txt_nom.TabIndex = 6
        Me.txt_nom.Text = ""
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(16, 312)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 16)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Affaire concernée"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_affaire
        '
        Me.txt_affaire.Location = New System.Drawing.Point(168, 304)
        Me.txt_affaire.Multiline = True
        Me.txt_affaire.Name = "txt_affaire"
        Me.txt_affaire.Size = New System.Drawing.Size(272, 48)
        Me.txt_affaire.TabIndex = 7
        Me.txt_affaire.Text = ""
        '
        'btn_imprimer
        '
        Me.btn_imprimer.Location = New System.Drawing.Point(128, 408)
        Me.btn_imprimer.Name = "btn_imprimer"
        Me.btn_imprimer.Size = New System.Drawing.Size(88, 24)
        Me.btn_imprimer.TabIndex = 9
        Me.btn_imprimer.Text = "&Imprimer"
        '
        'btn_effacer
        '
        Me.btn_effacer.Location = New System.Drawing.Point(240, 408)
        Me.btn_effacer.Name = "btn_effacer"
        Me.btn_effacer.Size = New System.Drawing.Size(112, 24)
        Me.btn_effacer.TabIndex = 10
        Me.btn_effacer.Text = "&Effacer"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(48, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 16)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Tranche kilométrique à utiliser"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmb_tranche
        '
        Me.cmb_tranche.Location = New System.Drawing.Point(240, 136)
        Me.cmb_tranche.Name = "cmb_tranche"
        Me.cmb_tranche.Size = New System.Drawing.Size(200, 21)
        Me.cmb_tranche.TabIndex = 3
        '
        'Cquitter
        '
        Me.Cquitter.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Cquitter.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cquitter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cquitter.Image = CType(resources.GetObject("Cquitter.Image"), System.Drawing.Image)
        Me.Cquitter.Location = New System.Drawing.Point(384, 384)
        Me.Cquitter.Name = "Cquitter"
        Me.Cquitter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cquitter.Size = New System.Drawing.Size(48, 48)
        Me.Cquitter.TabIndex = 11
        Me.Cquitter.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btn_calculer
        '
        Me.btn_calculer.Location = New System.Drawing.Point(16, 408)
        Me.btn_calculer.Name = "btn_calculer"
        Me.btn_calculer.Size = New System.Drawing.Size(88, 24)
        Me.btn_calculer.TabIndex = 8
        Me.btn_calculer.Text = "&Calculer"
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(16, 232)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 16)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Marque du véhicule"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_marque
        '
        Me.txt_marque.Location = New System.Drawing.Point(168, 232)
        Me.txt_marque.Name = "txt_marque"
        Me.txt_marque.Size = New System.Drawing.Size(272, 20)
        Me.txt_marque.TabIndex = 5
        Me.txt_marque.Text = ""
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.ClientSize = New System.Drawing.Size(456, 446)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txt_marque)
        Me.Controls.Add(Me.txt_affaire)
        Me.Controls.Add(Me.txt_nom)
        Me.Controls.Add(Me.txt_kms)
        Me.Controls.Add(Me.txt_montant)
        Me.Controls.Add(Me.btn_calculer)
        Me.Controls.Add(Me.Cquitter)
        Me.Controls.Add(Me.cmb_tranche)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btn_effacer)
        Me.Controls.Add(Me.btn_imprimer)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmb_chevaux)
        Me.Controls.Add(Me.cmb_type)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Remboursement de Frais Kilométriques"
        Me.ResumeLayout(False)

    End Sub

End Class
