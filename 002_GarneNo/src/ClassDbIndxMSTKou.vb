Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.OracleClient
''' <summary>
''' マスター更新クラス：SQL を１文、専用の接続とトランザクションで実行する。戻り値は "True" / "False"。
''' </summary>
Public Class ClassDbIndxMSTKou
    ''' <summary>
    ''' Each call opens its own connection and runs SQL in its own transaction, so nothing stays
    ''' open between calls. The result is the text "True" or "False". A DB_KBN other than "SQL",
    ''' "MDB" or "ORA" runs nothing and still returns "True".
    ''' </summary>
    Public Function DbIndxMSTKouFuc(ByVal DB_KBN As String, ByVal COMKBN As String, ByVal SQL As String) As String
        Dim InI As New ClassIni
        Dim ErRG As New ClassErrRog
        ''SQLサーバ
        If DB_KBN = "SQL" Then
            Dim SqlDBcn As New SqlConnection
            Dim SqlDBTrn As SqlTransaction = Nothing
            Try
                ' The connection string is looked up by COMKBN, so the caller picks the database
                ' by key rather than by passing a string.
                SqlDBcn.ConnectionString = InI.ComminiRard(COMKBN)
                SqlDBcn.Open()
                SqlDBTrn = SqlDBcn.BeginTransaction()
                Dim SqlDBSql As New SqlCommand(SQL, SqlDBcn)
                ' The command must be enlisted in the transaction opened on its connection, or
                ' executing it fails.
                SqlDBSql.Transaction = SqlDBTrn
                SqlDBSql.ExecuteNonQuery()
                ' Commit comes before Close; closing a connection with a transaction still pending
                ' rolls that transaction back.
                SqlDBTrn.Commit()
                SqlDBcn.Close()
                SqlDBSql.Dispose()
                SqlDBcn.Dispose()
            Catch ex As Exception
                ' The transaction is still Nothing when the failure came from Open, so rollback is
                ' attempted only once a transaction has begun.
                If SqlDBTrn IsNot Nothing Then SqlDBTrn.Rollback()
                SqlDBcn.Close()
                SqlDBcn.Dispose()
                ' Every provider's failure goes to the same log step and the "False" result.
                GoTo LogOuT
            End Try
        End If
        ''Access
        If DB_KBN = "MDB" Then
            Dim MdbDBcn As New OleDbConnection
            Dim MdbDBTrn As OleDbTransaction = Nothing
            Try
                MdbDBcn.ConnectionString = InI.ComminiRard(COMKBN)
                MdbDBcn.Open()
                MdbDBTrn = MdbDBcn.BeginTransaction()
                Dim MdbDBSql As New OleDbCommand(SQL, MdbDBcn)
                MdbDBSql.Transaction = MdbDBTrn
                MdbDBSql.ExecuteNonQuery()
                MdbDBTrn.Commit()
                MdbDBcn.Close()
                MdbDBSql.Dispose()
                MdbDBcn.Dispose()
            Catch ex As Exception
                If MdbDBTrn IsNot Nothing Then MdbDBTrn.Rollback()
                MdbDBcn.Close()
                MdbDBcn.Dispose()
                GoTo LogOuT
            End Try
        End If
        ''ORACLE
        If DB_KBN = "ORA" Then
            Dim OraDBcn As New OracleConnection
            Dim oraDBTrn As OracleTransaction = Nothing
            Try
                OraDBcn.ConnectionString = InI.ComminiRard(COMKBN)
                OraDBcn.Open()
                oraDBTrn = OraDBcn.BeginTransaction()
                Dim OraDBSql As New OracleCommand(SQL, OraDBcn)
                OraDBSql.Transaction = oraDBTrn
                OraDBSql.ExecuteNonQuery()
                oraDBTrn.Commit()
                OraDBcn.Close()
                OraDBSql.Dispose()
                OraDBcn.Dispose()
            Catch ex As Exception
                If oraDBTrn IsNot Nothing Then oraDBTrn.Rollback()
                OraDBcn.Close()
                OraDBcn.Dispose()
                GoTo LogOuT
            End Try
        End If
        ' Reached only when no Catch block jumped to LogOuT.
        Return CStr(True)
LogOuT:
        ' The full SQL text is written to the log with the program id and name, so a failure can
        ' be traced to its statement.
        ErRG.ErrLogTextOut(ClassItem.PgId & "(" & ClassItem.PgNM & ")", "DbIndxMSTKouFuc", SQL & " 異常終了（致命的エラー）。")
        Return CStr(False)
    End Function
End Class
