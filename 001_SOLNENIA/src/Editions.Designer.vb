Partial Class Editions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Etat As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Public WithEvents Cquitter As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Editions))
        Me.Etat = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.Cquitter = New System.Windows.Forms.Button
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.SuspendLayout()
        '
        'Etat
        '
        Me.Etat.ActiveViewIndex = -1
        Me.Etat.AutoScroll = True
        Me.Etat.DisplayBackgroundEdge = False
        Me.Etat.DisplayGroupTree = False
        Me.Etat.Location = New System.Drawing.Point(8, 8)
        Me.Etat.Name = "Etat"
        Me.Etat.ReportSource = Nothing
        Me.Etat.ShowCloseButton = False
        Me.Etat.ShowGroupTreeButton = False
        Me.Etat.ShowRefreshButton = False
        Me.Etat.Size = New System.Drawing.Size(776, 504)
        Me.Etat.TabIndex = 1
        Me.Etat.Visible = False
        '
        'Cquitter
        '
        Me.Cquitter.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Cquitter.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cquitter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cquitter.Image = CType(resources.GetObject("Cquitter.Image"), System.Drawing.Bitmap)
        Me.Cquitter.Location = New System.Drawing.Point(712, 496)
        Me.Cquitter.Name = "Cquitter"
        Me.Cquitter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cquitter.Size = New System.Drawing.Size(48, 48)
        Me.Cquitter.TabIndex = 2
        Me.Cquitter.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Editions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Desktop
        Me.ClientSize = New System.Drawing.Size(792, 562)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Cquitter, Me.Etat})
        Me.Name = "Editions"
        Me.ShowInTaskbar = False
        Me.Text = "AFFICHAGE DES ETATS"
        Me.ResumeLayout(False)

    End Sub
End Class
