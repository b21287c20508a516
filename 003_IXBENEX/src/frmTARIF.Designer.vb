<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTARIF
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Cquitter As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_chevaux As System.Windows.Forms.TextBox
    Friend WithEvents txt_T1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_T2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_type As System.Windows.Forms.TextBox
    Friend WithEvents txt_T1K As System.Windows.Forms.TextBox
    Friend WithEvents txt_T2K As System.Windows.Forms.TextBox
    Friend WithEvents txt_AJ As System.Windows.Forms.TextBox
    Friend WithEvents txt_T3 As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTARIF))
        Me.txt_chevaux = New System.Windows.Forms.TextBox
        Me.txt_T1 = New System.Windows.Forms.TextBox
        Me.txt_T2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Cquitter = New System.Windows.Forms.Button
        Me.txt_type = New System.Windows.Forms.TextBox
        Me.txt_T1K = New System.Windows.Forms.TextBox
        Me.txt_T2K = New System.Windows.Forms.TextBox
        Me.txt_AJ = New System.Windows.Forms.TextBox
        Me.txt_T3 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txt_chevaux
        '
        Me.txt_chevaux.Enabled = False
        Me.txt_chevaux.Location = New System.Drawing.Point(296, 32)
        Me.txt_chevaux.Name = "txt_chevaux"
        Me.txt_chevaux.Size = New System.Drawing.Size(160, 21)
        Me.txt_chevaux.TabIndex = 3
        Me.txt_chevaux.Text = ""
        '
        'txt_T1
        '
        Me.txt_T1.Location = New System.Drawing.Point(192, 72)
        Me.txt_T1.Name = "txt_T1"
        Me.txt_T1.Size = New System.Drawing.Size(80, 21)
        Me.txt_T1.TabIndex = 0
        Me.txt_T1.Text = ""
        '
        'txt_T2
        '
        Me.txt_T2.Location = New System.Drawing.Point(192, 120)
        Me.txt_T2.Name = "txt_T2"
        Me.txt_T2.Size = New System.Drawing.Size(80, 21)
        Me.txt_T2.TabIndex = 1
        Me.txt_T2.Text = ""
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(56, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 24)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "€/Km Tranche 1"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(304, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 24)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Tranche 1 jusqu'à "
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(304, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 24)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Tranche 2 jusqu'à"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(48, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "TYPE DE VEHICULE"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Enabled = False
        Me.Label6.Location = New System.Drawing.Point(328, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "PUISSANCE"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Cquitter
        '
        Me.Cquitter.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Cquitter.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cquitter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cquitter.Image = CType(resources.GetObject("Cquitter.Image"), System.Drawing.Image)
        Me.Cquitter.Location = New System.Drawing.Point(480, 192)
        Me.Cquitter.Name = "Cquitter"
        Me.Cquitter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cquitter.Size = New System.Drawing.Size(64, 56)
        Me.Cquitter.TabIndex = 4
        Me.Cquitter.Text = "&Valider"
        Me.Cquitter.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'txt_type
        '
        Me.txt_type.Enabled = False
        Me.txt_type.Location = New System.Drawing.Point(48, 32)
        Me.txt_type.Name = "txt_type"
        Me.txt_type.Size = New System.Drawing.Size(160, 21)
        Me.txt_type.TabIndex = 15
        Me.txt_type.Text = ""
        '
        'txt_T1K
        '
        Me.txt_T1K.Location = New System.Drawing.Point(432, 72)
        Me.txt_T1K.Name = "txt_T1K"
        Me.txt_T1K.Size = New System.Drawing.Size(120, 21)
        Me.txt_T1K.TabIndex = 5
        Me.txt_T1K.Text = ""
        '
        'txt_T2K
        '
        Me.txt_T2K.Location = New System.Drawing.Point(432, 120)
        Me.txt_T2K.Name = "txt_T2K"
        Me.txt_T2K.Size = New System.Drawing.Size(120, 21)
        Me.txt_T2K.TabIndex = 6
        Me.txt_T2K.Text = ""
        '
        'txt_AJ
        '
        Me.txt_AJ.Location = New System.Drawing.Point(248, 160)
        Me.txt_AJ.Name = "txt_AJ"
        Me.txt_AJ.Size = New System.Drawing.Size(80, 21)
        Me.txt_AJ.TabIndex = 2
        Me.txt_AJ.Text = ""
        '
        'txt_T3
        '
        Me.txt_T3.Location = New System.Drawing.Point(248, 200)
        Me.txt_T3.Name = "txt_T3"
        Me.txt_T3.Size = New System.Drawing.Size(80, 21)
        Me.txt_T3.TabIndex = 3
        Me.txt_T3.Text = ""
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(56, 160)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 24)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Complément tranche 2"
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(56, 120)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 24)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "€/Km Tranche 2"
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(56, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(128, 24)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "€/Km au dessus"
        '
        'frmTARIF
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(576, 266)
        Me.Controls.Add(Me.txt_T3)
        Me.Controls.Add(Me.txt_AJ)
        Me.Controls.Add(Me.txt_T2K)
        Me.Controls.Add(Me.txt_T1K)
        Me.Controls.Add(Me.txt_type)
        Me.Controls.Add(Me.Cquitter)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_T2)
        Me.Controls.Add(Me.txt_T1)
        Me.Controls.Add(Me.txt_chevaux)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmTARIF"
        Me.Text = "TARIF"
        Me.ResumeLayout(False)

    End Sub

End Class
