Partial Public Class frmACCUEIL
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
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents Cquitter As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_param As System.Windows.Forms.Button
    Friend WithEvents cmd_tarifs As System.Windows.Forms.Button
    Friend WithEvents cmd_factures As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmACCUEIL))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmd_tarifs = New System.Windows.Forms.Button
        Me.cmd_param = New System.Windows.Forms.Button
        Me.Cquitter = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmd_factures = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.Cquitter)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 600)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmd_tarifs)
        Me.GroupBox3.Controls.Add(Me.cmd_param)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(32, 32)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(312, 136)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "PARAMETRAGE"
        '
        'cmd_tarifs
        '
        Me.cmd_tarifs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_tarifs.Image = CType(resources.GetObject("cmd_tarifs.Image"), System.Drawing.Image)
        Me.cmd_tarifs.Location = New System.Drawing.Point(176, 32)
        Me.cmd_tarifs.Name = "cmd_tarifs"
        Me.cmd_tarifs.Size = New System.Drawing.Size(104, 88)
        Me.cmd_tarifs.TabIndex = 6
        Me.cmd_tarifs.Text = "BAREMES"
        Me.cmd_tarifs.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cmd_param
        '
        Me.cmd_param.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_param.Image = CType(resources.GetObject("cmd_param.Image"), System.Drawing.Image)
        Me.cmd_param.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_param.Location = New System.Drawing.Point(24, 32)
        Me.cmd_param.Name = "cmd_param"
        Me.cmd_param.Size = New System.Drawing.Size(104, 88)
        Me.cmd_param.TabIndex = 5
        Me.cmd_param.Text = "PARAMETRAGE DU LOGICIEL"
        Me.cmd_param.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Cquitter
        '
        Me.Cquitter.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Cquitter.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cquitter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cquitter.Image = CType(resources.GetObject("Cquitter.Image"), System.Drawing.Image)
        Me.Cquitter.Location = New System.Drawing.Point(272, 232)
        Me.Cquitter.Name = "Cquitter"
        Me.Cquitter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cquitter.Size = New System.Drawing.Size(57, 53)
        Me.Cquitter.TabIndex = 8
        Me.Cquitter.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmd_factures)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(32, 184)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 136)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "REMBOURSEMENT DE FRAIS"
        '
        'cmd_factures
        '
        Me.cmd_factures.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_factures.Image = CType(resources.GetObject("cmd_factures.Image"), System.Drawing.Image)
        Me.cmd_factures.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_factures.Location = New System.Drawing.Point(32, 32)
        Me.cmd_factures.Name = "cmd_factures"
        Me.cmd_factures.Size = New System.Drawing.Size(136, 80)
        Me.cmd_factures.TabIndex = 4
        Me.cmd_factures.Text = "CALCUL REMBOURSEMENTS"
        Me.cmd_factures.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'frmACCUEIL
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 342)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmACCUEIL"
        Me.Text = "LANNONOR REMBOURSEMENTS"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
