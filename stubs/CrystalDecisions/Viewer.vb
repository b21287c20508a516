' Stand-in for the Crystal Reports viewer (a report renderer that can't be had here): it shows,
' in a plain grid, the rows of each table of its report, read from the database file that the
' table's applied logon names.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Mono.Data.Sqlite

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private source As Object

        Public Property ActiveViewIndex As Integer
        Public Property DisplayBackgroundEdge As Boolean
        Public Property DisplayGroupTree As Boolean
        Public Property ShowCloseButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Public Property ParameterFieldInfo As New ParameterFields

        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                source = value
                ShowTables()
            End Set
        End Property

        ''' <summary>The grid has one size: the zoom factor changes nothing.</summary>
        Public Sub Zoom(ByVal ZoomLevel As Integer)
        End Sub

        Private Sub ShowTables()
            Controls.Clear()
            Dim report = TryCast(source, ReportDocument)
            If report Is Nothing Then Exit Sub
            For Each table In report.Database.Tables
                Dim rows As New DataTable(table.Name)
                Dim file = table.Applied.ConnectionInfo.DatabaseName.Replace("\"c, Path.DirectorySeparatorChar)
                Using connection As New SqliteConnection("Data Source=" & file), adapter As New SqliteDataAdapter("SELECT * FROM """ & table.Name & """", connection)
                    adapter.Fill(rows)
                End Using
                Dim grid As New DataGridView With {.Name = table.Name, .DataSource = rows, .ReadOnly = True, .AllowUserToAddRows = False,
                    .Dock = DockStyle.Top, .Height = ClientSize.Height \ report.Database.Tables.Count}
                Controls.Add(grid)
                grid.BringToFront()
            Next
        End Sub
    End Class

End Namespace
