<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The demo database, laid anew for each test from the schema and the stand-in data.
Public Module Database

    ''' <summary>
    ''' Found once, on the module's first use, and then shared by every test.
    ''' </summary>
    Public ReadOnly Top As String = FindTop(AppDomain.CurrentDomain.BaseDirectory)

    Private Function FindTop(ByVal Dir As String) As String
        Do Until File.Exists(Path.Combine(Dir, "run.sh"))
            ' The trailing separator is trimmed first; otherwise GetDirectoryName would return the
            ' same folder and the loop would not climb.
            Dir = Path.GetDirectoryName(Dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Dir
    End Function

    Public Sub Reset()
        ' CASCADE drops every table in public, so each test starts from schema.sql and
        ' demo-data.sql alone.
        Execute("DROP SCHEMA public CASCADE; CREATE SCHEMA public;" &
            File.ReadAllText(Path.Combine(Top, "src", "App_Data", "schema.sql")) &
            File.ReadAllText(Path.Combine(Top, "stubs", "demo-data.sql")))
    End Sub

    ''' <summary>
    ''' Opens a new connection for each call and returns the first column of the first row. This
    ''' serves both setup statements and one-value checks such as string_agg results.
    ''' </summary>
    Public Function Execute(ByVal Sql As String) As Object
        Using Con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("EMR").ConnectionString), Cmd As New NpgsqlCommand(Sql, Con)
            Con.Open()
            Return Cmd.ExecuteScalar()
        End Using
    End Function

End Module
