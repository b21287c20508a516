Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The mileage allowance report shown by Editions: its definition, Remboursement.rpt, names the
''' table it shows.
''' </summary>
Public Class Remboursement
    Inherits ReportClass

    Public Overrides ReadOnly Property ResourceName() As String
        Get
            Return "Remboursement.rpt"
        End Get
    End Property
End Class
