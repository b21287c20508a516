Partial Public Class frmACCUEIL
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents Cquitter As System.Windows.Forms.Button
    Friend WithEvents cmd_factures As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmACCUEIL))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Cquitter = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmd_factures = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Cquitter)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 600)
        Me.Panel1.TabIndex = 0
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
        Me.GroupBox1.Location = New System.Drawing.Point(80, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 136)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "TABLEAUX d'AMORTISSEMENT"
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
        Me.cmd_factures.Text = "TABLEAUX D'AMORTISSEMENT"
        Me.cmd_factures.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'frmACCUEIL
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(360, 302)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmACCUEIL"
        Me.Text = "LANNONOR AMORTISSEMENT"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
