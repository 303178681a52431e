' Replacement for the Access (Jet) engine: System.Data.OleDb's connection, which Mono can't run, handed on
' to SQLite (Mono.Data.Sqlite). The "Data Source" of the OLE DB connection string names the SQLite file.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Implements IDisposable

        Friend Inner As SqliteConnection
        Private mConnectionString As String = ""

        Shared Sub New()
            ' Jet's FIRST and LAST aggregates.
            SqliteFunction.RegisterFunction(GetType(JetFirst))
            SqliteFunction.RegisterFunction(GetType(JetLast))
        End Sub

        Public Property ConnectionString As String
            Get
                Return mConnectionString
            End Get
            Set(ByVal value As String)
                mConnectionString = value
                Dim Src As String = ""
                For Each Part As String In (value & "").Split(";"c)
                    Dim Pos As Integer = Part.IndexOf("="c)
                    If Pos > 0 AndAlso Part.Substring(0, Pos).Trim().ToUpperInvariant() = "DATA SOURCE" Then
                        Src = Part.Substring(Pos + 1).Trim()
                    End If
                Next
                ' Only Data Source is kept; Provider and every other key are dropped. With
                ' FailIfMissing, Open on an absent file fails, as Jet does, instead of SQLite
                ' creating an empty database.
                Inner = New SqliteConnection("Data Source=" & Src & ";FailIfMissing=True")
            End Set
        End Property

        Public Sub Open()
            If Inner Is Nothing Then Throw New InvalidOperationException("ConnectionString is not set.")
            Inner.Open()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Inner.BeginTransaction())
        End Function

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Inner IsNot Nothing Then Inner.Dispose()
        End Sub

    End Class

    <SqliteFunction(Name:="FIRST", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class JetFirst
        Inherits SqliteFunction

        Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
            If stepNumber = 1 Then contextData = args(0)
        End Sub

        Public Overrides Function Final(ByVal contextData As Object) As Object
            Return contextData
        End Function
    End Class

    <SqliteFunction(Name:="LAST", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class JetLast
        Inherits SqliteFunction

        Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
            contextData = args(0)
        End Sub

        Public Overrides Function Final(ByVal contextData As Object) As Object
            Return contextData
        End Function
    End Class

End Namespace
