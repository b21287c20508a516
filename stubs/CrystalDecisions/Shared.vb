' Stand-in for the Crystal Reports shared classes (a report renderer that can't be had here):
' logon and parameter holders, as the Editions forms fill them.
Namespace CrystalDecisions.Shared

    Public Class ConnectionInfo
        Public Property ServerName As String
        ''' <summary>The database file whose tables the report shows.</summary>
        Public Property DatabaseName As String
        Public Property UserID As String
        Public Property Password As String
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Class TableLogOnInfos
        Inherits List(Of TableLogOnInfo)
    End Class

    Public Class ParameterFields
        Inherits List(Of ParameterField)
    End Class

    Public Class ParameterField
        Public Property CurrentValues As New ParameterValues
    End Class

    Public Class ParameterValues
        Inherits List(Of ParameterValue)
    End Class

    Public MustInherit Class ParameterValue
    End Class

    Public Class ParameterDiscreteValue
        Inherits ParameterValue

        Public Property Value As Object
    End Class

    Public Enum PaperOrientation
        DefaultPaperOrientation
        Portrait
        Landscape
    End Enum

End Namespace
