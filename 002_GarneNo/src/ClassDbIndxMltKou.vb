' Runs a batch of SQL statements as one transaction against SQL Server, an Access file through
' OleDb, or Oracle, chosen on each call by DB_Kbn. The open method reads a connection string for
' COMKBN, opens the connection and starts a transaction that the shared command is bound to. Every
' later statement runs on that command, so they all commit or roll back together. Errors are
' caught, written to the error log and reported through the return text rather than thrown.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.OracleClient
''' <summary>
''' Holds one connection, command and transaction per provider in fields, so calls must run in order
''' on the same instance: open, then any number of statements, then close. Every method returns the
''' text "True" or "False". DbIndxMltKouFuc's Prm are the values of the SQL's ? placeholders, in order (MDB).
''' </summary>
Public Class ClassDbIndxMltKou
    ''SQLサーバ
    Dim SqlDBcn As New SqlConnection
    ''' <summary>
    ''' The command is created by the open method and reused by each statement; the transaction
    ''' attached to it there is what joins the statements into one unit.
    ''' </summary>
    Dim SqlDBSql As SqlCommand
    Dim SqlDBTrn As SqlTransaction
    Dim SqlDBAdp As SqlDataAdapter
    Dim SqlDBDRead As SqlDataReader
    ''Access用の変数を用意する
    Dim MdbDBcn As New OleDbConnection
    Dim MdbDBSql As OleDbCommand
    Dim MdbDBTrn As OleDbTransaction
    Dim MdbDBAdp As OleDbDataAdapter
    Dim MdbDBDRead As OleDbDataReader
    ''ORACLE用の変数を用意する
    Dim OraDBcn As New OracleConnection
    Dim OraDBSql As OracleCommand
    Dim oraDBTrn As OracleTransaction
    Dim OraDBAdp As OracleDataAdapter
    Dim OraDBDRead As OracleDataReader
    ''' <summary>
    ''' Only the branch whose DB_Kbn matches runs; any other value opens nothing yet still returns
    ''' "True". Any exception inside the branch, including one from reading the connection string,
    ''' jumps to LogOuT.
    ''' </summary>
    Public Function DbIndxMltKouOpenFuc(ByVal DB_Kbn As String, ByVal COMKBN As String) As String
        Dim InI As New ClassIni
        Dim ErRG As New ClassErrRog
        ''SQLサーバオープン
        If DB_Kbn = "SQL" Then
            Try
                SqlDBcn.ConnectionString = InI.ComminiRard(COMKBN)
                SqlDBcn.Open()
                SqlDBSql = New SqlCommand
                SqlDBSql.Connection = SqlDBcn
                ''トランザクション開始
                SqlDBTrn = SqlDBcn.BeginTransaction()
                ' SqlClient refuses to run a command on a connection with a pending local
                ' transaction unless the command carries that transaction, so this assignment is
                ' required.
                SqlDBSql.Transaction = SqlDBTrn
            Catch ex As Exception
                GoTo LogOuT
            End Try
        End If
        ''Accessオープン
        If DB_Kbn = "MDB" Then
            Try
                MdbDBcn.ConnectionString = InI.ComminiRard(COMKBN)
                MdbDBcn.Open()
                MdbDBSql = New OleDbCommand
                MdbDBSql.Connection = MdbDBcn
                ''トランザクション開始
                MdbDBTrn = MdbDBcn.BeginTransaction()
                MdbDBSql.Transaction = MdbDBTrn
            Catch ex As Exception
                GoTo LogOuT
            End Try
        End If
        ''ORACLEオープン
        If DB_Kbn = "ORA" Then
            Try
                OraDBcn.ConnectionString = InI.ComminiRard(COMKBN)
                OraDBcn.Open()
                OraDBSql = New OracleCommand
                OraDBSql.Connection = OraDBcn
                ''トランザクション開始
                oraDBTrn = OraDBcn.BeginTransaction()
                OraDBSql.Transaction = oraDBTrn
            Catch ex As Exception
                GoTo LogOuT
            End Try
        End If
        ' Reached only when no branch jumped to LogOuT.
        Return CStr(True)
LogOuT:
        ErRG.ErrLogTextOut(ClassItem.PgId & "(" & ClassItem.PgNM & ")", "DbIndxMltKouOpenFuc", "異常終了（致命的エラー）。") '###Debug
        Return CStr(False)
    End Function

    ''' <summary>
    ''' A successful statement is not yet permanent; it waits for the close method's commit. On
    ''' failure this rolls back everything run since open, then closes and disposes the connection
    ''' and command.
    ''' </summary>
    Public Function DbIndxMltKouFuc(ByVal DB_Kbn As String, ByVal Sql As String, ByVal ParamArray Prm() As Object) As String
        Dim InI As New ClassIni
        Dim ErRG As New ClassErrRog
        If DB_Kbn = "SQL" Then
            Try
                ' Prm is ignored for SQL Server and Oracle; the SQL text runs exactly as given.
                SqlDBSql.CommandText = Sql
                SqlDBSql.ExecuteNonQuery()
            Catch ex As Exception
                SqlDBTrn.Rollback()
                SqlDBcn.Close()
                SqlDBSql.Dispose()
                SqlDBcn.Dispose()
                GoTo LogOuT
            End Try
        End If
        If DB_Kbn = "MDB" Then
            Try
                MdbDBSql.CommandText = Sql
                ' The command is shared across calls, so values bound by the previous call are
                ' removed before new ones are added.
                MdbDBSql.Parameters.Clear()
                For Each P As Object In Prm
                    ' OleDb binds by position, so "?" is only a label and the Nth value fills the
                    ' Nth placeholder. Example: Sql "UPDATE T SET A = ? WHERE B = ?" with Prm 5,
                    ' "x" sets A to 5 in the rows where B is "x".
                    MdbDBSql.Parameters.AddWithValue("?", P)
                Next
                MdbDBSql.ExecuteNonQuery()
            Catch ex As Exception
                MdbDBTrn.Rollback()
                MdbDBcn.Close()
                MdbDBSql.Dispose()
                MdbDBcn.Dispose()
                GoTo LogOuT
            End Try
        End If
        If DB_Kbn = "ORA" Then
            Try
                OraDBSql.CommandText = Sql
                OraDBSql.ExecuteNonQuery()
            Catch ex As Exception
                oraDBTrn.Rollback()
                OraDBcn.Close()
                OraDBSql.Dispose()
                OraDBcn.Dispose()
                GoTo LogOuT
            End Try
        End If
        Return CStr(True)
LogOuT:
        ' The failed SQL text is included so the log shows which statement failed.
        ErRG.ErrLogTextOut(ClassItem.PgId & "(" & ClassItem.PgNM & ")", "DbIndxMltKouFuc", Sql & " 異常終了（致命的エラー）。") '###Debug
        Return CStr(False)
    End Function
    ''ロールバックしない
    Public Function DbIndxMltKouNoRolFuc(ByVal DB_Kbn As String, ByVal Sql As String) As String
        ' On failure this only logs; the transaction and connection stay open, leaving the caller
        ' to continue, roll back or close. The log entry names DbIndxMltKouFuc, so entries from
        ' the two statement methods cannot be told apart.
        Dim InI As New ClassIni
        Dim ErRG As New ClassErrRog
        If DB_Kbn = "SQL" Then
            Try
                SqlDBSql.CommandText = Sql
                SqlDBSql.ExecuteNonQuery()
            Catch ex As Exception
                GoTo LogOuT
            End Try
        End If
        If DB_Kbn = "MDB" Then
            Try
                MdbDBSql.CommandText = Sql
                MdbDBSql.ExecuteNonQuery()
            Catch ex As Exception
                GoTo LogOuT
            End Try
        End If
        If DB_Kbn = "ORA" Then
            Try
                OraDBSql.CommandText = Sql
                OraDBSql.ExecuteNonQuery()
            Catch ex As Exception
                GoTo LogOuT
            End Try
        End If
        Return CStr(True)
LogOuT:
        ErRG.ErrLogTextOut(ClassItem.PgId & "(" & ClassItem.PgNM & ")", "DbIndxMltKouFuc", Sql & " 異常終了（致命的エラー）。") '###Debug
        Return CStr(False)
    End Function

    ''' <summary>
    ''' Commit makes every statement since open permanent. If the commit throws, a rollback is
    ''' attempted and its own errors are swallowed, because the transaction may already be unusable;
    ''' the connection and command are then released and "False" is returned.
    ''' </summary>
    Public Function DbIndxMltKouCloseFuc(ByVal DB_Kbn As String) As String
        Dim InI As New ClassIni
        Dim ErRG As New ClassErrRog
        If DB_Kbn = "SQL" Then
            Try
                SqlDBTrn.Commit()
            Catch ex As Exception
                Try
                    SqlDBTrn.Rollback()
                Catch
                End Try
                SqlDBcn.Close()
                SqlDBSql.Dispose()
                SqlDBcn.Dispose()
                GoTo LogOuT
            End Try
            ' Reached only after a successful commit; both the success and failure paths release
            ' the connection and command.
            SqlDBcn.Close()
            SqlDBSql.Dispose()
            SqlDBcn.Dispose()
        End If
        If DB_Kbn = "MDB" Then
            Try
                MdbDBTrn.Commit()
            Catch ex As Exception
                Try
                    MdbDBTrn.Rollback()
                Catch
                End Try
                MdbDBcn.Close()
                MdbDBSql.Dispose()
                MdbDBcn.Dispose()
                GoTo LogOuT
            End Try
            MdbDBcn.Close()
            MdbDBSql.Dispose()
            MdbDBcn.Dispose()
        End If
        If DB_Kbn = "ORA" Then
            Try
                oraDBTrn.Commit()
            Catch ex As Exception
                Try
                    oraDBTrn.Rollback()
                Catch
                End Try
                OraDBcn.Close()
                OraDBSql.Dispose()
                OraDBcn.Dispose()
                GoTo LogOuT
            End Try
            OraDBcn.Close()
            OraDBSql.Dispose()
            OraDBcn.Dispose()
        End If
        Return CStr(True)
LogOuT:
        ErRG.ErrLogTextOut(ClassItem.PgId & "(" & ClassItem.PgNM & ")", "DbIndxMltKouCloseFuc", "異常終了（致命的エラー）。") '###Debug
        Return CStr(False)
    End Function
    ''' <summary>
    ''' For a failure that is not a statement's: like a failed statement, it undoes every statement
    ''' run since open and closes the connection. After a failed statement it has nothing left to do.
    ''' </summary>
    Public Function DbIndxMltKouRollbackFuc(ByVal DB_Kbn As String) As String
        ' Unlike the other methods, this writes nothing to the error log and does not dispose the
        ' command or connection. Any exception, such as one from a transaction that has already
        ' ended, yields "False".
        Try
            ' The colon keeps Close on the same single-line If, so Close runs only when DB_Kbn
            ' matches.
            If DB_Kbn = "SQL" Then SqlDBTrn.Rollback() : SqlDBcn.Close()
            If DB_Kbn = "MDB" Then MdbDBTrn.Rollback() : MdbDBcn.Close()
            If DB_Kbn = "ORA" Then oraDBTrn.Rollback() : OraDBcn.Close()
        Catch ex As Exception
            Return CStr(False)
        End Try
        Return CStr(True)
    End Function
End Class
