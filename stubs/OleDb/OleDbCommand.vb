' Replacement for the Access (Jet) engine: System.Data.OleDb's command, handed on to SQLite (Mono.Data.Sqlite).
' The given Jet SQL is passed on as it is, except that names starting with a digit are quoted; the values
' of its ? placeholders are bound in the order they were added.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal conn As OleDbConnection)
            CommandText = cmdText
            Connection = conn
        End Sub

        ' Jet takes a column name that starts with a digit (1個目) as it is; SQLite wants it quoted.
        ' Such names (digits, then a non-ASCII letter) are quoted outside the string literals.
        Private Shared ReadOnly DigitName As New Text.RegularExpressions.Regex("('(?:[^']|'')*')|(?<![\w""\[])(\d+[^\x00-\x7F]\w*)")

        Friend Function Build() As SqliteCommand
            ' Group 1 matches whole string literals and returns them unchanged. For example,
            ' SELECT 1個目 FROM T WHERE x = '1個目' becomes SELECT "1個目" FROM T WHERE x = '1個目'.
            Dim Sql As String = DigitName.Replace(CommandText, Function(m) If(m.Groups(1).Success, m.Value, """" & m.Value & """"))
            Dim Cmd As New SqliteCommand(Sql, Connection.Inner)
            If Transaction IsNot Nothing Then Cmd.Transaction = Transaction.Inner
            For Each V As Object In Parameters.Values
                Cmd.Parameters.Add(New SqliteParameter With {.Value = V})
            Next
            Return Cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using Cmd As SqliteCommand = Build()
                Return Cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Build().ExecuteReader())
        End Function

        ''' <summary>
        ''' Does nothing, unlike OleDbCommand's Dispose. Each execute builds its own SqliteCommand
        ''' instead.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    Friend Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    Friend Class OleDbTransaction
        Friend Inner As SqliteTransaction

        Friend Sub New(ByVal tran As SqliteTransaction)
            Inner = tran
        End Sub

        Public Sub Commit()
            Inner.Commit()
        End Sub

        Public Sub Rollback()
            Inner.Rollback()
        End Sub
    End Class

    Friend Class OleDbDataAdapter
        Public ReadOnly Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal conn As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, conn)
        End Sub

        Public Function Fill(ByVal ds As DataSet, ByVal srcTable As String) As Integer
            Using Adp As New SqliteDataAdapter(SelectCommand.Build())
                Return Adp.Fill(ds, srcTable)
            End Using
        End Function
    End Class

    Friend Class OleDbDataReader
        Implements IDisposable

        Private Inner As SqliteDataReader

        Friend Sub New(ByVal rdr As SqliteDataReader)
            Inner = rdr
        End Sub

        Public ReadOnly Property FieldCount As Integer
            Get
                Return Inner.FieldCount
            End Get
        End Property

        Public Function Read() As Boolean
            Return Inner.Read()
        End Function

        Public Function GetInt16(ByVal i As Integer) As Short
            Return Inner.GetInt16(i)
        End Function

        Public Function GetInt32(ByVal i As Integer) As Integer
            Return Inner.GetInt32(i)
        End Function

        Public Function GetInt64(ByVal i As Integer) As Long
            Return Inner.GetInt64(i)
        End Function

        Public Function GetString(ByVal i As Integer) As String
            Return Inner.GetString(i)
        End Function

        Public Function GetDecimal(ByVal i As Integer) As Decimal
            Return Inner.GetDecimal(i)
        End Function

        Public Function GetDouble(ByVal i As Integer) As Double
            Return Inner.GetDouble(i)
        End Function

        Public Function GetDateTime(ByVal i As Integer) As Date
            Return Inner.GetDateTime(i)
        End Function

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

End Namespace
