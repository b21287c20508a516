' Stand-in for DAO, the Jet database engine, a COM library that can't be had here: only the
' members the programs call, doing the real work on the SQLite file that the program names,
' through Mono.Data.Sqlite.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' Keeps all of a recordset's rows in memory from the moment it opens and sends each write straight
''' to the file, so after Update the recordset still gives a changed field's old value, where a DAO
''' dynaset gives the new one.
''' </summary>
Public Class DBEngine
    ''' <summary>Opens the database file; a missing file fails, as with Jet.</summary>
    Public Function OpenDatabase(ByVal Name As String, Optional ByVal Options As Object = Nothing) As Database
        ' Options is ignored here, so the file is never opened for exclusive use, unlike DAO,
        ' where True opens it exclusively.
        Return New Database(Name)
    End Function

    ''' <summary>Writes a compacted copy of SrcName to DstName, which must not exist yet.</summary>
    Public Sub CompactDatabase(ByVal SrcName As String, ByVal DstName As String)
        If File.Exists(Engine.LocalPath(DstName)) Then Throw New IOException("Le fichier existe déjà : " & DstName)
        Using connection = Engine.Connect(SrcName)
            Engine.Execute(connection, "VACUUM INTO @p0", Engine.LocalPath(DstName))
        End Using
    End Sub

    ''' <summary>Rebuilds the indexes and the file of the database in place.</summary>
    Public Sub RepairDatabase(ByVal Name As String)
        Using connection = Engine.Connect(Name)
            Engine.Execute(connection, "REINDEX")
            Engine.Execute(connection, "VACUUM")
        End Using
    End Sub
End Class

Public Class DBEngineClass
    Inherits DBEngine
End Class

Public Class Database
    Private ReadOnly connection As SqliteConnection

    Friend Sub New(ByVal path As String)
        Name = path
        connection = Engine.Connect(path)
    End Sub

    ''' <summary>The database file's path, as the program gave it.</summary>
    Public ReadOnly Property Name As String

    ''' <summary>Runs the SQL as given; the rows of "select * from" one table can be written.</summary>
    Public Function OpenRecordset(ByVal Name As String, Optional ByVal Type As Object = Nothing, Optional ByVal Options As Object = Nothing) As Recordset
        ' Type and Options are ignored: whether a recordset takes writes depends only on the form
        ' of its SQL, so one asked for as a snapshot still takes Edit, whereas DAO makes a
        ' snapshot read-only.
        Return New Recordset(connection, Name)
    End Function

    Public Sub Close()
        connection.Close()
    End Sub
End Class

Public Class Recordset
    Private Const RowKey As String = "__rowid__"
    Private ReadOnly connection As SqliteConnection
    ''' <summary>The table written by AddNew, Edit, Update and Delete; Nothing when read-only.</summary>
    Private ReadOnly table As String
    Private ReadOnly names As New List(Of String)
    Private ReadOnly rows As New List(Of Object())
    Private position As Integer
    ''' <summary>The values set since AddNew or Edit; Nothing outside them.</summary>
    Private pending As Dictionary(Of String, Object)
    Private adding As Boolean

    Friend Sub New(ByVal connection As SqliteConnection, ByVal sql As String)
        Me.connection = connection
        Fields = New Fields(Me)
        Dim updatable = Regex.Match(sql, "^\s*select\s+\*\s+from\s+(\w+)", RegexOptions.IgnoreCase)
        If updatable.Success Then
            table = updatable.Groups(1).Value
            sql = "select rowid AS " & RowKey & ", " & sql.TrimStart().Substring(6)
        End If
        Using command As New SqliteCommand(sql, connection), reader = command.ExecuteReader()
            For index = 0 To reader.FieldCount - 1
                names.Add(reader.GetName(index))
            Next
            While reader.Read()
                Dim values(reader.FieldCount - 1) As Object
                reader.GetValues(values)
                rows.Add(values)
            End While
        End Using
    End Sub

    Public ReadOnly Property Fields As Fields

    Public ReadOnly Property EOF As Boolean
        Get
            Return position >= rows.Count
        End Get
    End Property

    Public Sub MoveNext()
        If EOF Then Throw New InvalidOperationException("Aucun enregistrement en cours.")
        position += 1
    End Sub

    Public Sub AddNew()
        Writable()
        pending = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        adding = True
    End Sub

    Public Sub Edit()
        Writable()
        Current()
        pending = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        adding = False
    End Sub

    ''' <summary>Writes the values set since AddNew or Edit, as parameters.</summary>
    Public Sub Update()
        If pending Is Nothing Then Throw New InvalidOperationException("Update sans AddNew ni Edit.")
        Dim columns = pending.Keys.Select(Function(n) """" & n & """").ToList()
        Dim values = pending.Values.ToList()
        Dim sql As String
        If adding Then
            sql = "INSERT INTO """ & table & """ (" & String.Join(", ", columns) & ") VALUES (" &
                String.Join(", ", columns.Select(Function(c, n) "@p" & n)) & ")"
        Else
            sql = "UPDATE """ & table & """ SET " & String.Join(", ", columns.Select(Function(c, n) c & " = @p" & n)) &
                " WHERE rowid = @p" & values.Count
            values.Add(Current()(0))
        End If
        Engine.Execute(connection, sql, values.ToArray())
        pending = Nothing
    End Sub

    ''' <summary>Removes the current row from its table.</summary>
    Public Sub Delete()
        Writable()
        Engine.Execute(connection, "DELETE FROM """ & table & """ WHERE rowid = @p0", Current()(0))
    End Sub

    Public Sub Close()
        rows.Clear()
        pending = Nothing
    End Sub

    Friend Property Value(ByVal name As String) As Object
        Get
            If pending IsNot Nothing AndAlso pending.ContainsKey(name) Then Return pending(name)
            Return Current()(Column(name))
        End Get
        Set(ByVal value As Object)
            If pending Is Nothing Then Throw New InvalidOperationException("Mise à jour sans AddNew ni Edit.")
            Column(name)
            pending(name) = value
        End Set
    End Property

    Private Function Column(ByVal name As String) As Integer
        Dim index = names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
        If index < 0 OrElse names(index) = RowKey Then Throw New ArgumentException("Élément non trouvé dans cette collection : " & name)
        Return index
    End Function

    Private Function Current() As Object()
        If EOF Then Throw New InvalidOperationException("Aucun enregistrement en cours.")
        Return rows(position)
    End Function

    Private Sub Writable()
        If table Is Nothing Then Throw New InvalidOperationException("Ce recordset n'est pas modifiable.")
    End Sub
End Class

Public Class Fields
    Private ReadOnly recordset As Recordset

    Friend Sub New(ByVal recordset As Recordset)
        Me.recordset = recordset
    End Sub

    Default Public ReadOnly Property Item(ByVal Name As String) As Field
        Get
            ' Any name gives a Field here, and an unknown one fails only when its Value is read or
            ' set, whereas DAO fails at the lookup itself.
            Return New Field(recordset, Name)
        End Get
    End Property
End Class

Public Class Field
    Private ReadOnly recordset As Recordset
    Private ReadOnly name As String

    Friend Sub New(ByVal recordset As Recordset, ByVal name As String)
        Me.recordset = recordset
        Me.name = name
    End Sub

    Public Property Value As Object
        Get
            Return recordset.Value(name)
        End Get
        Set(ByVal value As Object)
            recordset.Value(name) = value
        End Set
    End Property
End Class

Friend Module Engine
    ''' <summary>The program's Windows path, with its separators, on this system.</summary>
    Friend Function LocalPath(ByVal name As String) As String
        Return name.Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    Friend Function Connect(ByVal name As String) As SqliteConnection
        If Not File.Exists(LocalPath(name)) Then Throw New FileNotFoundException("Impossible de trouver le fichier " & name, name)
        Dim connection As New SqliteConnection("Data Source=" & LocalPath(name))
        connection.Open()
        Return connection
    End Function

    Friend Sub Execute(ByVal connection As SqliteConnection, ByVal sql As String, ByVal ParamArray values As Object())
        Using command As New SqliteCommand(sql, connection)
            For n = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & n, values(n))
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub
End Module
