' Shared helper for the tests that need the database. Each call points AccessDb at a fresh
' temporary data file through the connection path the program uses (a Jet connection string, as
' DatabaseConfigTask builds it); the Jet stand-in creates the file from the shipped schema script,
' which is copied beside it. AccessDb.ConnectionString is shared, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestDatabase

    ''' <summary>
    ''' Returns the path of the new data file (created on first use).
    ''' </summary>
    Public Function UseFreshDatabase() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "Workforce.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Schema.sql"), Path.Combine(folder, "Schema.sql"))
        Dim dataFile As String = Path.Combine(folder, "dbResource.mdb")
        Database.AccessDb.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dataFile & ";"
        Return dataFile
    End Function

    ''' <summary>
    ''' Runs the action, answering its dialogs, with the data file out of reach (in a folder that
    ''' does not exist), and then points AccessDb back at it. Returns the number of dialogs shown.
    ''' </summary>
    Public Function AnsweredWithTheDataOutOfReach(ByVal action As Action) As Integer
        Dim reachable As String = Database.AccessDb.ConnectionString
        Database.AccessDb.ConnectionString = reachable.Replace("dbResource.mdb", "missing/dbResource.mdb")
        Try
            Return GuiTests.Answering(DialogResult.OK, action)
        Finally
            Database.AccessDb.ConnectionString = reachable
        End Try
    End Function

End Module
