Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The loan schedule report shown by Editions: its definition, Amortissement.rpt, names the
''' table it shows.
''' </summary>
Public Class Amortissement
    Inherits ReportClass

    Public Overrides ReadOnly Property ResourceName() As String
        Get
            Return "Amortissement.rpt"
        End Get
    End Property
End Class
