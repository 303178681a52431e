''' <summary>
''' Reads one result set through SQL Server, OLE DB or Oracle, chosen by DB_KBN, and returns its
''' columns as a string array. The connection string comes from the ini settings, looked up by
''' COMKBN. Each branch runs the same SQL twice: a data adapter fill supplies the .NET type of every
''' column, then a data reader walks the rows and converts each value by that type, using a default
''' when a read fails. The slot after the last column holds a status marker: "EOF" when no row came
''' back, "" once a row was read, "ERR" when anything threw. An error writes a log entry, and an
''' empty result can show a message.
''' </summary>
Public Class ClassDbIndxMSTRead
    Public Function DbIndxMSTReadFuc(ByVal DB_KBN As String, _
                                  ByVal COMKBN As String, _
                                  ByVal SQL As String, _
                                  ByVal Tbl_NM As String, _
                                  ByVal DspMsg As String)

        Dim FIELD_CNT As Integer
        Dim FIELD_TYPE As String
        ' Starts with one empty slot. For an unrecognised DB_KBN no branch runs, so FIELD_CNT
        ' stays 0 and the caller gets {""}, with no "EOF", no "ERR", no log and no message.
        Dim VAR_DATA() As String = {""}
        ' This DataSet is filled only to learn the column types. Tbl_NM names both the DataSet and
        ' its table, so the same name indexes the table in the type lookups below.
        Dim dsO As New DataSet(Tbl_NM)
        Dim I As Integer

        Dim SQL_CNT As SqlClient.SqlDataAdapter
        Dim oRdrS As SqlClient.SqlDataReader
        Dim SqlCnnS As New SqlClient.SqlConnection
        Dim SqlCmdS As SqlClient.SqlCommand

        Dim MDB_CNT As OleDb.OleDbDataAdapter
        Dim oRdrM As OleDb.OleDbDataReader
        Dim SqlCnnM As New OleDb.OleDbConnection
        Dim SqlCmdM As OleDb.OleDbCommand

        Dim ORA_CNT As OracleClient.OracleDataAdapter
        Dim oRdrX As OracleClient.OracleDataReader
        Dim SqlCnnX As New OracleClient.OracleConnection
        Dim SqlCmdX As OracleClient.OracleCommand

        Dim IniFile As New ClassIni
        Dim ExpErr As New ClassErrRog
        Dim Msg As New ClassMsgBox

        ' The three branches differ only in their provider classes. The order of the type checks
        ' in each loop does not matter, since at most one type name can match a column.
        If DB_KBN = "SQL" Then
            Try

                ' If the connection string returned for COMKBN is rejected here, or the fill or
                ' Open fails, the catch below marks the result "ERR".
                SqlCnnS.ConnectionString = IniFile.ComminiRard(COMKBN)
                SQL_CNT = New SqlClient.SqlDataAdapter(SQL, SqlCnnS)
                ' Fill opens and closes the connection by itself, so the explicit Open on the next
                ' line is still needed before the reader runs.
                SQL_CNT.Fill(dsO, Tbl_NM)
                SqlCnnS.Open()
                SqlCmdS = New SqlClient.SqlCommand(SQL, SqlCnnS)
                oRdrS = SqlCmdS.ExecuteReader()
                FIELD_CNT = oRdrS.FieldCount
                ' Resizes to FIELD_CNT + 1 slots. Indexes 0 to FIELD_CNT - 1 hold the columns and
                ' index FIELD_CNT holds the marker; with 3 columns the array has 4 slots and the
                ' marker sits in VAR_DATA(3).
                ReDim Preserve VAR_DATA(FIELD_CNT)
                ' The marker stays "EOF" only if Read never returns True, which is how the check
                ' after the branches detects an empty result.
                VAR_DATA(FIELD_CNT) = "EOF"
                Do While oRdrS.Read
                    ' Clearing the marker on each row leaves it as "" once any row arrives. Every
                    ' row overwrites the same slots, so the array returned holds the values of the
                    ' last row read.
                    VAR_DATA(FIELD_CNT) = ""
                    For I = 0 To FIELD_CNT - 1
                        FIELD_TYPE = dsO.Tables(Tbl_NM).Columns(I).DataType.ToString
                        If FIELD_TYPE = "System.Int32" Then
                            Try
                                VAR_DATA(I) = oRdrS.GetInt32(I)
                            Catch ex As Exception
                                ' A failed typed read, for example on a NULL value, stores "0" and
                                ' the row carries on.
                                VAR_DATA(I) = "0"
                            End Try
                        End If
                        If FIELD_TYPE = "System.Int16" Then
                            Try
                                VAR_DATA(I) = oRdrS.GetInt16(I)
                            Catch ex As Exception
                                VAR_DATA(I) = "0"
                            End Try
                        End If
                        If FIELD_TYPE = "System.Int64" Then
                            Try
                                VAR_DATA(I) = oRdrS.GetInt64(I)
                            Catch ex As Exception
                                VAR_DATA(I) = "0"
                            End Try
                        End If
                        If FIELD_TYPE = "System.String" Then
                            Try
                                ' Trim removes leading and trailing spaces, so padded character
                                ' columns come back without them. A NULL value falls into the
                                ' catch and gives "".
                                VAR_DATA(I) = Trim(oRdrS.GetString(I)) & ""
                            Catch ex As Exception
                                VAR_DATA(I) = ""
                            End Try
                        End If
                        If FIELD_TYPE = "System.Decimal" Then
                            Try
                                VAR_DATA(I) = oRdrS.GetDecimal(I)
                            Catch ex As Exception
                                ' Decimal and Double failures default to "0.00" rather than "0".
                                VAR_DATA(I) = "0.00"
                            End Try
                        End If
                        If FIELD_TYPE = "System.Double" Then
                            Try
                                VAR_DATA(I) = oRdrS.GetDouble(I)
                            Catch ex As Exception
                                VAR_DATA(I) = "0.00"
                            End Try
                        End If
                        If FIELD_TYPE = "System.DateTime" Then
                            Try
                                ' The date is stored as text through implicit conversion. A failed
                                ' read leaves "" rather than a default date.
                                VAR_DATA(I) = oRdrS.GetDateTime(I)
                            Catch ex As Exception
                                VAR_DATA(I) = ""
                            End Try
                        End If
                    Next
                Loop
                ' The reader is closed before the connection is closed and the objects are
                ' disposed.
                oRdrS.Close()
                SqlCnnS.Close()
                SqlCmdS.Dispose()
                oRdrS.Dispose()
                SqlCnnS.Dispose()
            Catch ex As Exception
                ' The reader and command can still be Nothing if the failure happened during the
                ' connection string, the fill or Open. The connection always exists, so it is
                ' disposed without a check.
                If oRdrS IsNot Nothing Then oRdrS.Close()
                If SqlCmdS IsNot Nothing Then SqlCmdS.Dispose()
                SqlCnnS.Dispose()
                ' If the exception came before the ReDim, FIELD_CNT is still 0 and the marker
                ' lands in VAR_DATA(0), so the caller gets {"ERR"}. After the ReDim it lands in
                ' the last slot.
                VAR_DATA(FIELD_CNT) = "ERR"
                GoTo LE_Exit
            End Try
        End If

        ' Same steps as the SQL Server branch, using OLE DB classes. The branches are separate
        ' Ifs, and only the one that matches DB_KBN runs.
        If DB_KBN = "MDB" Then
            Try
                SqlCnnM.ConnectionString = IniFile.ComminiRard(COMKBN)
                MDB_CNT = New OleDb.OleDbDataAdapter(SQL, SqlCnnM)
                MDB_CNT.Fill(dsO, Tbl_NM)
                SqlCnnM.Open()
                SqlCmdM = New OleDb.OleDbCommand(SQL, SqlCnnM)
                oRdrM = SqlCmdM.ExecuteReader()
                FIELD_CNT = oRdrM.FieldCount
                ReDim Preserve VAR_DATA(FIELD_CNT)
                VAR_DATA(FIELD_CNT) = "EOF"
                Do While oRdrM.Read
                    VAR_DATA(FIELD_CNT) = ""
                    For I = 0 To FIELD_CNT - 1
                        FIELD_TYPE = dsO.Tables(Tbl_NM).Columns(I).DataType.ToString
                        If FIELD_TYPE = "System.Int32" Then
                            Try
                                VAR_DATA(I) = oRdrM.GetInt32(I)
                            Catch ex As Exception
                                VAR_DATA(I) = "0"
                            End Try
                        End If
                        If FIELD_TYPE = "System.Int64" Then
                            Try
                                VAR_DATA(I) = oRdrM.GetInt64(I)
                            Catch ex As Exception
                                VAR_DATA(I) = "0"
                            End Try
                        End If
                        If FIELD_TYPE = "System.Int16" Then
                            Try
                                VAR_DATA(I) = oRdrM.GetInt16(I)
                            Catch ex As Exception
                                VAR_DATA(I) = "0"
                            End Try
                        End If
                        If FIELD_TYPE = "System.String" Then
                            Try
                                VAR_DATA(I) = Trim(oRdrM.GetString(I)) & ""
                            Catch ex As Exception
                                VAR_DATA(I) = ""
                            End Try
                        End If
                        If FIELD_TYPE = "System.Decimal" Then
                            Try
                                VAR_DATA(I) = oRdrM.GetDecimal(I)
                            Catch ex As Exception
                                VAR_DATA(I) = "0.00"
                            End Try
                        End If
                        If FIELD_TYPE = "System.Double" Then
                            Try
                                VAR_DATA(I) = oRdrM.GetDouble(I)
                            Catch ex As Exception
                                VAR_DATA(I) = "0.00"
                            End Try
                        End If
                        If FIELD_TYPE = "System.DateTime" Then
                            Try
                                VAR_DATA(I) = oRdrM.GetDateTime(I)
                            Catch ex As Exception
                                VAR_DATA(I) = ""
                            End Try
                        End If
                    Next
                Loop
                oRdrM.Close()
                SqlCnnM.Close()
                SqlCmdM.Dispose()
                oRdrM.Dispose()
                SqlCnnM.Dispose()
            Catch ex As Exception
                If oRdrM IsNot Nothing Then oRdrM.Close()
                If SqlCmdM IsNot Nothing Then SqlCmdM.Dispose()
                SqlCnnM.Dispose()
                VAR_DATA(FIELD_CNT) = "ERR"
                GoTo LE_Exit
            End Try
        End If

        ' Same steps again, using the Oracle client classes.
        If DB_KBN = "ORA" Then
            Try
                SqlCnnX.ConnectionString = IniFile.ComminiRard(COMKBN)
                ORA_CNT = New OracleClient.OracleDataAdapter(SQL, SqlCnnX)
                ORA_CNT.Fill(dsO, Tbl_NM)
                SqlCnnX.Open()
                SqlCmdX = New OracleClient.OracleCommand(SQL, SqlCnnX)
                oRdrX = SqlCmdX.ExecuteReader()
                FIELD_CNT = oRdrX.FieldCount
                ReDim Preserve VAR_DATA(FIELD_CNT)
                VAR_DATA(FIELD_CNT) = "EOF"
                Do While oRdrX.Read
                    VAR_DATA(FIELD_CNT) = ""
                    For I = 0 To FIELD_CNT - 1
                        FIELD_TYPE = dsO.Tables(Tbl_NM).Columns(I).DataType.ToString
                        If FIELD_TYPE = "System.Int32" Then
                            Try
                                VAR_DATA(I) = oRdrX.GetInt32(I)
                            Catch ex As Exception
                                VAR_DATA(I) = "0"
                            End Try
                        End If
                        If FIELD_TYPE = "System.Int64" Then
                            Try
                                VAR_DATA(I) = oRdrX.GetInt64(I)
                            Catch ex As Exception
                                VAR_DATA(I) = "0"
                            End Try
                        End If
                        If FIELD_TYPE = "System.Int16" Then
                            Try
                                VAR_DATA(I) = oRdrX.GetInt16(I)
                            Catch ex As Exception
                                VAR_DATA(I) = "0"
                            End Try
                        End If
                        If FIELD_TYPE = "System.String" Then
                            Try
                                VAR_DATA(I) = Trim(oRdrX.GetString(I)) & ""
                            Catch ex As Exception
                                VAR_DATA(I) = ""
                            End Try
                        End If
                        If FIELD_TYPE = "System.Decimal" Then
                            Try
                                VAR_DATA(I) = oRdrX.GetDecimal(I)
                            Catch ex As Exception
                                VAR_DATA(I) = "0.00"
                            End Try
                        End If
                        If FIELD_TYPE = "System.Double" Then
                            Try
                                VAR_DATA(I) = oRdrX.GetDouble(I)
                            Catch ex As Exception
                                VAR_DATA(I) = "0.00"
                            End Try
                        End If
                        If FIELD_TYPE = "System.DateTime" Then
                            Try
                                VAR_DATA(I) = oRdrX.GetDateTime(I)
                            Catch ex As Exception
                                VAR_DATA(I) = ""
                            End Try
                        End If
                    Next
                Loop
                oRdrX.Close()
                SqlCnnX.Close()
                SqlCmdX.Dispose()
                oRdrX.Dispose()
                SqlCnnX.Dispose()
            Catch ex As Exception
                If oRdrX IsNot Nothing Then oRdrX.Close()
                If SqlCmdX IsNot Nothing Then SqlCmdX.Dispose()
                SqlCnnX.Dispose()
                VAR_DATA(FIELD_CNT) = "ERR"
                GoTo LE_Exit
            End Try
        End If

        ' Only an empty result reaches this message; "ERR" leaves through LE_Exit before this
        ' point.
        If VAR_DATA(FIELD_CNT) = "EOF" Then
            ' An empty DspMsg suppresses the message. Any other value is shown with message code
            ' SYS997.
            If Not DspMsg = "" Then
                Msg.MsgBoxSetFunc("SYS997", DspMsg)
            End If
        End If

        Return VAR_DATA

LE_Exit:
        ' The log entry holds the program id and name from ClassItem plus the failing SQL. The
        ' array carrying "ERR" is still returned, so callers must check the marker.
        ExpErr.ErrLogTextOut(ClassItem.PgId & "(" & ClassItem.PgNM & ")", "DbIndxMSTReadFuc", SQL & " 異常終了（致命的エラー）。")
        Return VAR_DATA

    End Function

End Class
