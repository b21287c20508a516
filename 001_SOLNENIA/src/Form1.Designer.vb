Partial Class Form1
    Inherits System.Windows.Forms.Form

    'La procédure substituée Dispose du formulaire pour nettoyer la liste des composants.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Requis par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btn_imprimer As System.Windows.Forms.Button
    Friend WithEvents btn_effacer As System.Windows.Forms.Button
    Public WithEvents Cquitter As System.Windows.Forms.Button
    Friend WithEvents btn_calculer As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_interet As System.Windows.Forms.TextBox
    Friend WithEvents txt_montant As System.Windows.Forms.TextBox
    Friend WithEvents Rmois As System.Windows.Forms.RadioButton
    Friend WithEvents Ran As System.Windows.Forms.RadioButton
    Friend WithEvents txt_mois As System.Windows.Forms.TextBox
    Friend WithEvents txt_an As System.Windows.Forms.TextBox
    Friend WithEvents Rmens As System.Windows.Forms.RadioButton
    Friend WithEvents Rtrim As System.Windows.Forms.RadioButton
    Friend WithEvents Rannu As System.Windows.Forms.RadioButton
    Friend WithEvents txt_mensualite As System.Windows.Forms.TextBox
    Friend WithEvents lbl_mens As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.txt_interet = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btn_imprimer = New System.Windows.Forms.Button
        Me.btn_effacer = New System.Windows.Forms.Button
        Me.Cquitter = New System.Windows.Forms.Button
        Me.btn_calculer = New System.Windows.Forms.Button
        Me.txt_montant = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txt_an = New System.Windows.Forms.TextBox
        Me.txt_mois = New System.Windows.Forms.TextBox
        Me.Ran = New System.Windows.Forms.RadioButton
        Me.Rmois = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Rannu = New System.Windows.Forms.RadioButton
        Me.Rtrim = New System.Windows.Forms.RadioButton
        Me.Rmens = New System.Windows.Forms.RadioButton
        Me.lbl_mens = New System.Windows.Forms.Label
        Me.txt_mensualite = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(240, 16)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.TabIndex = 0
        '
        'txt_interet
        '
        Me.txt_interet.Location = New System.Drawing.Point(240, 96)
        Me.txt_interet.Name = "txt_interet"
        Me.txt_interet.Size = New System.Drawing.Size(88, 20)
        Me.txt_interet.TabIndex = 2
        Me.txt_interet.Text = ""
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(48, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Montant Emprunté"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(48, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 16)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Intérêts %"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_imprimer
        '
        Me.btn_imprimer.Location = New System.Drawing.Point(152, 360)
        Me.btn_imprimer.Name = "btn_imprimer"
        Me.btn_imprimer.Size = New System.Drawing.Size(88, 24)
        Me.btn_imprimer.TabIndex = 13
        Me.btn_imprimer.Text = "&Imprimer"
        '
        'btn_effacer
        '
        Me.btn_effacer.Location = New System.Drawing.Point(264, 360)
        Me.btn_effacer.Name = "btn_effacer"
        Me.btn_effacer.Size = New System.Drawing.Size(88, 24)
        Me.btn_effacer.TabIndex = 14
        Me.btn_effacer.Text = "&Effacer"
        '
        'Cquitter
        '
        Me.Cquitter.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Cquitter.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cquitter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cquitter.Image = CType(resources.GetObject("Cquitter.Image"), System.Drawing.Image)
        Me.Cquitter.Location = New System.Drawing.Point(376, 376)
        Me.Cquitter.Name = "Cquitter"
        Me.Cquitter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cquitter.Size = New System.Drawing.Size(48, 48)
        Me.Cquitter.TabIndex = 15
        Me.Cquitter.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btn_calculer
        '
        Me.btn_calculer.Location = New System.Drawing.Point(40, 360)
        Me.btn_calculer.Name = "btn_calculer"
        Me.btn_calculer.Size = New System.Drawing.Size(88, 24)
        Me.btn_calculer.TabIndex = 12
        Me.btn_calculer.Text = "&Calculer"
        '
        'txt_montant
        '
        Me.txt_montant.Location = New System.Drawing.Point(240, 64)
        Me.txt_montant.Name = "txt_montant"
        Me.txt_montant.Size = New System.Drawing.Size(128, 20)
        Me.txt_montant.TabIndex = 1
        Me.txt_montant.Text = ""
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(48, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 32)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Date de début de remboursement"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_an)
        Me.GroupBox1.Controls.Add(Me.txt_mois)
        Me.GroupBox1.Controls.Add(Me.Ran)
        Me.GroupBox1.Controls.Add(Me.Rmois)
        Me.GroupBox1.Location = New System.Drawing.Point(48, 136)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 88)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Durée du Prêt"
        '
        'txt_an
        '
        Me.txt_an.Location = New System.Drawing.Point(192, 56)
        Me.txt_an.Name = "txt_an"
        Me.txt_an.Size = New System.Drawing.Size(88, 20)
        Me.txt_an.TabIndex = 7
        Me.txt_an.Text = ""
        '
        'txt_mois
        '
        Me.txt_mois.Location = New System.Drawing.Point(192, 24)
        Me.txt_mois.Name = "txt_mois"
        Me.txt_mois.Size = New System.Drawing.Size(88, 20)
        Me.txt_mois.TabIndex = 5
        Me.txt_mois.Text = ""
        '
        'Ran
        '
        Me.Ran.Location = New System.Drawing.Point(32, 56)
        Me.Ran.Name = "Ran"
        Me.Ran.Size = New System.Drawing.Size(144, 16)
        Me.Ran.TabIndex = 6
        Me.Ran.Text = "Exprimée en années"
        '
        'Rmois
        '
        Me.Rmois.Location = New System.Drawing.Point(32, 24)
        Me.Rmois.Name = "Rmois"
        Me.Rmois.Size = New System.Drawing.Size(120, 16)
        Me.Rmois.TabIndex = 4
        Me.Rmois.Text = "Exprimée en mois"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Rannu)
        Me.GroupBox2.Controls.Add(Me.Rtrim)
        Me.GroupBox2.Controls.Add(Me.Rmens)
        Me.GroupBox2.Location = New System.Drawing.Point(48, 240)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 104)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Périodicité des remboursements"
        '
        'Rannu
        '
        Me.Rannu.Location = New System.Drawing.Point(32, 72)
        Me.Rannu.Name = "Rannu"
        Me.Rannu.TabIndex = 11
        Me.Rannu.Text = "Annuelle"
        '
        'Rtrim
        '
        Me.Rtrim.Location = New System.Drawing.Point(32, 48)
        Me.Rtrim.Name = "Rtrim"
        Me.Rtrim.Size = New System.Drawing.Size(104, 16)
        Me.Rtrim.TabIndex = 10
        Me.Rtrim.Text = "Trimestrielle"
        '
        'Rmens
        '
        Me.Rmens.Location = New System.Drawing.Point(32, 16)
        Me.Rmens.Name = "Rmens"
        Me.Rmens.TabIndex = 9
        Me.Rmens.Text = "Mensuelle"
        '
        'lbl_mens
        '
        Me.lbl_mens.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_mens.Location = New System.Drawing.Point(280, 272)
        Me.lbl_mens.Name = "lbl_mens"
        Me.lbl_mens.Size = New System.Drawing.Size(144, 16)
        Me.lbl_mens.TabIndex = 28
        Me.lbl_mens.Text = "Mensualité calculée"
        Me.lbl_mens.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_mensualite
        '
        Me.txt_mensualite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_mensualite.Location = New System.Drawing.Point(280, 296)
        Me.txt_mensualite.Name = "txt_mensualite"
        Me.txt_mensualite.ReadOnly = True
        Me.txt_mensualite.Size = New System.Drawing.Size(144, 22)
        Me.txt_mensualite.TabIndex = 29
        Me.txt_mensualite.TabStop = False
        Me.txt_mensualite.Text = ""
        Me.txt_mensualite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.ClientSize = New System.Drawing.Size(456, 446)
        Me.Controls.Add(Me.txt_mensualite)
        Me.Controls.Add(Me.lbl_mens)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txt_montant)
        Me.Controls.Add(Me.btn_calculer)
        Me.Controls.Add(Me.Cquitter)
        Me.Controls.Add(Me.btn_effacer)
        Me.Controls.Add(Me.btn_imprimer)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_interet)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Calcul des mensualités pour un Prêt"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
