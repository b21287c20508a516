' Stand-in for the Crystal Reports engine (a report renderer that can't be had here): the report
' classes the Editions forms call. A typed report names its definition, an embedded resource that
' lists the tables of the database it shows, one a line.
Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Implements IDisposable

        Private tablesOfReport As Database

        Public ReadOnly Property Database As Database
            Get
                If tablesOfReport Is Nothing Then tablesOfReport = New Database(Definition())
                Return tablesOfReport
            End Get
        End Property

        Public ReadOnly Property PrintOptions As New PrintOptions

        ''' <summary>The names of the tables that the report shows; none for a blank document.</summary>
        Protected Overridable Function Definition() As IEnumerable(Of String)
            Return New String() {}
        End Function

        Public Sub Close()
            tablesOfReport = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    ''' <summary>A typed report: its definition is the embedded resource named ResourceName.</summary>
    Public MustInherit Class ReportClass
        Inherits ReportDocument

        Public MustOverride ReadOnly Property ResourceName As String

        Protected Overrides Function Definition() As IEnumerable(Of String)
            Dim owner = Me.GetType().Assembly
            Dim resource = owner.GetManifestResourceNames().First(Function(n) n = ResourceName OrElse n.EndsWith("." & ResourceName))
            Using reader As New StreamReader(owner.GetManifestResourceStream(resource))
                Return reader.ReadToEnd().Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Trim()).ToList()
            End Using
        End Function
    End Class

    Public Class Database
        Friend Sub New(ByVal names As IEnumerable(Of String))
            Tables = New Tables(names.Select(Function(n) New Table(n)))
        End Sub

        Public ReadOnly Property Tables As Tables
    End Class

    Public Class Tables
        Inherits List(Of Table)

        Friend Sub New(ByVal tables As IEnumerable(Of Table))
            MyBase.New(tables)
        End Sub
    End Class

    Public Class Table
        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String

        ''' <summary>A copy of the table's logon; ApplyLogOnInfo makes a change take effect.</summary>
        Public ReadOnly Property LogOnInfo As TableLogOnInfo
            Get
                Return New TableLogOnInfo With {.ConnectionInfo = Applied.ConnectionInfo}
            End Get
        End Property

        Friend Property Applied As New TableLogOnInfo

        Public Sub ApplyLogOnInfo(ByVal logOnInfo As TableLogOnInfo)
            Applied = logOnInfo
        End Sub
    End Class

    Public Class PrintOptions
        Public Property PaperOrientation As PaperOrientation
    End Class

End Namespace
