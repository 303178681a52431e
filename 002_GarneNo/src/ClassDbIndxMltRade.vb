Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.OracleClient
''' <summary>
''' マルチレコード読取クラス：DbIndxMltRadeOpenFnc で SQL の結果を読み込み、DbIndxMltReadFuc で１行ずつ返す。
''' 配列の形は ClassDbIndxMSTRead と同じ（項目値＋最後に状態）。
''' Open の状態は件数（０件は "EOF"、エラーは "ERR"）、Read の状態は ""、最終行の次は "EOF"。
''' Prm は SQL の ? に順に渡す値（MDB）。
''' </summary>
Public Class ClassDbIndxMltRade
    ''' <summary>
    ''' The whole result set is held here after the open call, so later reads walk this table
    ''' without a live connection.
    ''' </summary>
    Dim RdTbl As DataTable                  '読込結果
    ''' <summary>
    ''' Index of the next row to return; each open call resets it to 0.
    ''' </summary>
    Dim RdIdx As Integer                    '次に返す行

    ''' <summary>
    ''' Must be called before DbIndxMltReadFuc. The returned array has Columns.Count + 1 elements
    ''' with its field slots unset; only the last slot matters, holding "EOF" for zero rows or the
    ''' row count as text.
    ''' </summary>
    Public Function DbIndxMltRadeOpenFnc(ByVal DB_KBN As String, _
                                         ByVal COMKBN As String, _
                                         ByVal SQL As String, _
                                         ByVal Tbl_NM As String, _
                                         ByVal ParamArray Prm() As Object) As String()
        Dim dsO As New DataSet(Tbl_NM)
        Dim IniFile As New ClassIni
        Dim ExpErr As New ClassErrRog
        Dim VAR_DATA() As String

        ' Cleared first so a failed open never leaves rows from an earlier query to be read.
        RdTbl = Nothing
        RdIdx = 0
        Try
            If DB_KBN = "SQL" Then
                ' Fill opens and closes the connection itself when it starts closed, so no
                ' explicit Open is needed.
                Dim SqlCnnS As New SqlConnection(IniFile.ComminiRard(COMKBN))
                Dim SQL_CNT As New SqlDataAdapter(SQL, SqlCnnS)
                SQL_CNT.Fill(dsO, Tbl_NM)
                SqlCnnS.Dispose()
            End If
            If DB_KBN = "MDB" Then
                Dim SqlCnnM As New OleDbConnection
                SqlCnnM.ConnectionString = IniFile.ComminiRard(COMKBN)
                Dim MDB_CNT As New OleDbDataAdapter(SQL, SqlCnnM)
                ' OleDb parameters bind by position, not by the "?" name, so the order of Prm must
                ' match the order of the placeholders. Prm is used only for "MDB".
                For Each P As Object In Prm
                    MDB_CNT.SelectCommand.Parameters.AddWithValue("?", P)
                Next
                MDB_CNT.Fill(dsO, Tbl_NM)
                SqlCnnM.Dispose()
            End If
            If DB_KBN = "ORA" Then
                Dim SqlCnnX As New OracleConnection(IniFile.ComminiRard(COMKBN))
                Dim ORA_CNT As New OracleDataAdapter(SQL, SqlCnnX)
                ORA_CNT.Fill(dsO, Tbl_NM)
                SqlCnnX.Dispose()
            End If
            RdTbl = dsO.Tables(Tbl_NM)
        Catch ex As Exception
            ExpErr.ErrLogTextOut(ClassItem.PgId & "(" & ClassItem.PgNM & ")", "DbIndxMltRadeOpenFnc", SQL & " 異常終了（致命的エラー）。")
            RdTbl = Nothing
        End Try

        If RdTbl Is Nothing Then
            ' A one-element array, so its last index, 0, is the status slot.
            Return New String() {"ERR"}
        End If
        ' ReDim takes an upper bound: with 12 columns, indices 0 to 11 hold fields and index 12
        ' holds the status.
        ReDim VAR_DATA(RdTbl.Columns.Count)
        If RdTbl.Rows.Count = 0 Then
            VAR_DATA(RdTbl.Columns.Count) = "EOF"
        Else
            ' A nonzero count is returned instead of "" so callers that test only for "EOF" and
            ' "ERR" go on to read rows.
            VAR_DATA(RdTbl.Columns.Count) = CStr(RdTbl.Rows.Count)
        End If
        Return VAR_DATA

    End Function

    ''' <summary>
    ''' DB_KBN is not used here; the rows come from the table loaded by the last open call.
    ''' </summary>
    Public Function DbIndxMltReadFuc(ByVal DB_KBN As String) As String()
        Dim VAR_DATA() As String
        Dim FIELD_CNT As Integer

        If RdTbl Is Nothing Then
            Return New String() {"ERR"}
        End If
        FIELD_CNT = RdTbl.Columns.Count
        ReDim VAR_DATA(FIELD_CNT)
        ' Once every row has been returned, each further call returns "EOF".
        If RdIdx >= RdTbl.Rows.Count Then
            VAR_DATA(FIELD_CNT) = "EOF"
            Return VAR_DATA
        End If
        Dim Row As DataRow = RdTbl.Rows(RdIdx)
        RdIdx = RdIdx + 1
        For I As Integer = 0 To FIELD_CNT - 1
            ' Nulls become "0" for integers, "" for text and dates, and "0.00" for decimals and
            ' doubles; text is trimmed. A column of any other type keeps its slot unset.
            Select Case RdTbl.Columns(I).DataType.ToString
                Case "System.Int16", "System.Int32", "System.Int64"
                    VAR_DATA(I) = If(IsDBNull(Row(I)), "0", CStr(Row(I)))
                Case "System.String"
                    VAR_DATA(I) = If(IsDBNull(Row(I)), "", Trim(CStr(Row(I))))
                Case "System.Decimal", "System.Double"
                    VAR_DATA(I) = If(IsDBNull(Row(I)), "0.00", CStr(Row(I)))
                Case "System.DateTime"
                    VAR_DATA(I) = If(IsDBNull(Row(I)), "", CStr(Row(I)))
            End Select
        Next
        ' An empty status marks a data row, which is how callers tell it from "EOF" and "ERR".
        VAR_DATA(FIELD_CNT) = ""
        Return VAR_DATA

    End Function

End Class
