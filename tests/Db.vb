Imports Mono.Data.Sqlite

''' <summary>Reads and prepares the tests' own rembours.mdb, beside the test program.</summary>
Friend Module Db
    Private ReadOnly Location As String = IO.Path.Combine(Application.StartupPath, "rembours.mdb")

    Friend Function Rows(ByVal sql As String) As DataTable
        Dim table As New DataTable
        Using connection As New SqliteConnection("Data Source=" & Location), adapter As New SqliteDataAdapter(sql, connection)
            adapter.Fill(table)
        End Using
        Return table
    End Function

    Friend Sub Run(ByVal sql As String, ByVal ParamArray values As Object())
        Using connection = DAO.Engine.Connect(Location)
            DAO.Engine.Execute(connection, sql, values)
        End Using
    End Sub

    ''' <summary>The scales used by the tests: a car, a moped and a motorcycle, in that order.</summary>
    Friend Sub Scales()
        Run("DELETE FROM RBT")
        Run("INSERT INTO RBT (type, chevaux, T1K, T1, T2K, T2, AJ, T3) VALUES ('voiture', '5', 5000, 0.5, 20000, 0.3, 1000, 0.35), " &
            "('cyclomoteur', '1', 3000, 0.2, 6000, 0.1, 300, 0.05), ('moto', '3', 2000, 0.3, 5000, 0.2, 400, 0.1)")
    End Sub
End Module
