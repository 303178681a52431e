Imports Mono.Data.Sqlite

''' <summary>
''' The test run's working folder: COMMON.INI (Bin_Pass = the build's output folder) and a database made
''' from db/. It becomes the current directory before GarneNo's ClassItem reads it.
''' </summary>
Public Module Env
    Public ReadOnly Root As String = FindRoot()
    Public ReadOnly BinDir As String = Path.Combine(Root, "bin")
    Public ReadOnly Folder As String = MakeFolder()
    Public ReadOnly Errors As New List(Of String)

    Private Function FindRoot() As String
        For Each From In {AppDomain.CurrentDomain.BaseDirectory, Path.GetDirectoryName(GetType(Env).Assembly.Location)}
            Dim D = From.TrimEnd("/"c)
            Do While D <> ""
                If File.Exists(Path.Combine(D, "Chintai.sln")) Then Return D
                D = Path.GetDirectoryName(D)
            Loop
        Next
        Throw New DirectoryNotFoundException("Chintai.sln")
    End Function

    Private Function MakeFolder() As String
        Dim F = Path.Combine(Path.GetTempPath(), "yk-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(F)
        Dim Ini = File.ReadAllText(Path.Combine(Root, "COMMON.INI")).Replace("Bin_Pass%./", "Bin_Pass%" & BinDir & "/")
        File.WriteAllText(Path.Combine(F, "COMMON.INI"), Ini)
        Environment.CurrentDirectory = F
        Return F
    End Function

    Public ReadOnly Property DbFile As String
        Get
            Return Path.Combine(Folder, "YKDATA.db")
        End Get
    End Property

    ''' <summary>A fresh database made from db/schema.sql and db/seed.sql.</summary>
    Public Sub NewDb()
        SqliteConnection.ClearAllPools()
        If File.Exists(DbFile) Then File.Delete(DbFile)
        For Each Part In {"schema.sql", "seed.sql"}
            Exec(File.ReadAllText(Path.Combine(Root, "db", Part)))
        Next
        Errors.Clear()
    End Sub

    Public Sub Exec(ByVal Sql As String)
        Using Cn As New SqliteConnection("Data Source=" & DbFile)
            Cn.Open()
            Using Cmd As New SqliteCommand(Sql, Cn)
                Cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The rows of a query, each as an array of values.</summary>
    Public Function Rows(ByVal Sql As String) As List(Of Object())
        Dim Result As New List(Of Object())
        Using Cn As New SqliteConnection("Data Source=" & DbFile)
            Cn.Open()
            Using Cmd As New SqliteCommand(Sql, Cn), Rdr = Cmd.ExecuteReader()
                Do While Rdr.Read()
                    Dim Vals(Rdr.FieldCount - 1) As Object
                    Rdr.GetValues(Vals)
                    Result.Add(Vals)
                Loop
            End Using
        End Using
        Return Result
    End Function

    ''' <summary>The first value of a query's first row.</summary>
    Public Function Value(ByVal Sql As String) As Object
        Dim R = Rows(Sql)
        Return If(R.Count = 0, Nothing, R(0)(0))
    End Function

    Public Function Today() As String
        Return Date.Now.ToString("yyyyMMdd")
    End Function
    ''' <summary>The rows of a query, each joined with "|" (values as CStr gives them).</summary>
    Public Function Lines(ByVal Sql As String) As List(Of String)
        Return Rows(Sql).Select(Function(r) String.Join("|", r.Select(Function(v) CStr(v)))).ToList()
    End Function

    ''' <summary>A report's 作成日: the year counted from 2018 (令和), then month and day.</summary>
    Public Function Made() As String
        Return Format(Date.Now.Year - 2018, "00") & Date.Now.ToString("/MM/dd")
    End Function

End Module
