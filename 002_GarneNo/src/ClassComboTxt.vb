' Fills combo boxes with items read by a SELECT, and selects items by ID or by index. The class is
' both the item type, holding the ID used as value and the DisplayString shown, and the helper
' whose methods build and pick those items. CmboSetProc reads a connection string from ClassIni
' under a key, runs the query through SqlClient, OLE DB or OracleClient, and adds one instance per
' row. textcombHen and the two CombNmSetFun methods then select among those items. Failures are
' written through ClassErrRog rather than shown.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.OracleClient
Public Class ClassComboTxt
    ''' <summary>
    ''' Bound as ValueMember; numeric columns arrive here converted to their text form.
    ''' </summary>
    Public Property ID() As String
        Get
            Return _id
        End Get
        Set(ByVal Value As String)
            _id = Value
        End Set
    End Property
    Public Property DisplayString() As String
        Get
            Return _displayString
        End Get
        Set(ByVal Value As String)
            _displayString = Value
        End Set
    End Property
    Private _id As String
    'コンボのテキストを設定。
    Private _displayString As String
    ''' <summary>
    ''' Every instance, including each item made per row, constructs its own logger through this
    ''' initializer.
    ''' </summary>
    Dim SysErrRog As New ClassErrRog
    ' コンボボックス
    Public Function CmboSetProc(ByVal DbKbn As String, ByVal objNM As Object, ByVal kbnNM As String, ByVal SqlSET As String, ByVal IX1 As Integer, ByVal IX2 As Integer, ByVal Tbl_NM As String) As String
        '   Call    CmboSetProc(MeDB_KBN, CmboKbn, MeConKbn, "SELECT* FROM M00 ORDER BY M00_IX1,M00_IX2", 13, 14, Tbl_NM01)
        ' DbKbn       :"SQL"は SqlClient
        '               "MDB"は OLEDB
        '               "ORA"は OracleClient
        ' objNM       :コンボの名前を記載
        ' kbn         :iniファイルのデータベース格納ｷｰ
        ' SqlSET      :SELECTのSQL文 必ず大文字
        ' Tbl_NM      :Datasetのテーブル名称 必ず大文字
        '
        Dim bl As Boolean
        Dim ComBoDll1 As ClassComboTxt
        Dim Sqlds As New DataSet(Tbl_NM)
        Dim SqlCon As New SqlClient.SqlConnection
        Dim IniClass As New ClassIni
        Dim STR As String
        Dim ComNewNon As Collections.CollectionBase
        'データリーダー
        Dim SqlDR As SqlClient.SqlDataReader
        Dim SqlCm As SqlClient.SqlCommand
        Dim SqlDA As SqlClient.SqlDataAdapter

        Dim OledbCon As New OleDbConnection
        Dim OledbDA As OleDbDataAdapter
        Dim OledbDR As OleDbDataReader
        Dim OledbCm As OleDbCommand

        Dim OraCon As New OracleConnection
        Dim OraDA As OracleDataAdapter
        Dim OraDR As OracleDataReader
        Dim OraCm As OracleCommand

        ' objNM is late bound and must expose DisplayMember, ValueMember and Items, as a ComboBox
        ' does. These member names must match the two properties above. Items are appended and
        ' never cleared, so a second call lists the rows twice. A DbKbn other than "SQL", "MDB" or
        ' "ORA" runs no query. In that case the function still returns "True", because the Boolean
        ' results are converted to the declared String type.
        objNM.DisplayMember = "DisplayString"
        objNM.ValueMember = "ID"
        If DbKbn = "SQL" Then
            Try
                SqlCon.ConnectionString = IniClass.ComminiRard(kbnNM)
                SqlDA = New SqlClient.SqlDataAdapter(SqlSET, SqlCon)
                ' Fill opens and closes the connection itself and is used here only to learn
                ' column types. The rows are then read a second time through a data reader, which
                ' needs the explicit Open that follows.
                SqlDA.Fill(Sqlds, Tbl_NM)
                SqlCon.Open()
                SqlCm = New SqlClient.SqlCommand(SqlSET, SqlCon)
                SqlDR = SqlCm.ExecuteReader
                Do While SqlDR.Read
                    ComBoDll1 = New ClassComboTxt
                    With ComBoDll1
                        ' Each column is converted according to its DataType name. Only Decimal,
                        ' Int16, Int32, Int64 and String are handled; for any other type the
                        ' property stays Nothing. With IX1 = 13 holding Int32 5 and IX2 = 14
                        ' holding String "  A ", the item gets ID "5" and DisplayString "A".
                        STR = Sqlds.Tables(Tbl_NM).Columns(IX1).DataType.ToString
                        If STR = "System.Decimal" Then
                            .ID = SqlDR.GetDecimal(IX1)
                        End If
                        If STR = "System.Int16" Then
                            .ID = SqlDR.GetInt16(IX1)
                        End If
                        If STR = "System.Int32" Then
                            .ID = SqlDR.GetInt32(IX1)
                        End If
                        If STR = "System.Int64" Then
                            .ID = SqlDR.GetInt64(IX1)
                        End If
                        If STR = "System.String" Then
                            .ID = Trim(SqlDR.GetString(IX1)) & ""
                        End If
                        STR = Sqlds.Tables(Tbl_NM).Columns(IX2).DataType.ToString
                        If STR = "System.Decimal" Then
                            .DisplayString = SqlDR.GetDecimal(IX2)
                        End If
                        If STR = "System.Int16" Then
                            .DisplayString = SqlDR.GetInt16(IX2)
                        End If
                        If STR = "System.Int32" Then
                            .DisplayString = SqlDR.GetInt32(IX2)
                        End If
                        If STR = "System.Int64" Then
                            .DisplayString = SqlDR.GetInt64(IX2)
                        End If
                        If STR = "System.String" Then
                            .DisplayString = Trim(SqlDR.GetString(IX2)) & ""
                        End If

                    End With
                    objNM.Items.Add(ComBoDll1)

                Loop
                SqlDR.Close()
                SqlCon.Close()
                SqlCm.Dispose()
                SqlDR.Dispose()
                SqlCon.Dispose()
            Catch ex As Exception
                ' On any failure the reader, if it was opened, and the connection are closed, and
                ' control jumps to the log step, which returns "False".
                If SqlDR IsNot Nothing Then SqlDR.Close()
                SqlCon.Close()
                GoTo ErrProc
            End Try
        End If
        ' This branch has no Catch, so an exception here goes to the caller and is not logged.
        If DbKbn = "MDB" Then
            OledbCon.ConnectionString = IniClass.ComminiRard(kbnNM)
            OledbDA = New System.Data.OleDb.OleDbDataAdapter(SqlSET, OledbCon)
            OledbDA.Fill(Sqlds, Tbl_NM)
            Try
            OledbCon.Open()
            OledbCm = New OleDbCommand(SqlSET, OledbCon)
            OledbDR = OledbCm.ExecuteReader
            Do While OledbDR.Read
                ComBoDll1 = New ClassComboTxt
                With ComBoDll1
                    STR = Sqlds.Tables(Tbl_NM).Columns(IX1).DataType.ToString
                    If STR = "System.Decimal" Then
                        .ID = OledbDR.GetDecimal(IX1)
                    End If
                    If STR = "System.Int16" Then
                        .ID = OledbDR.GetInt16(IX1)
                    End If
                    If STR = "System.Int32" Then
                        .ID = OledbDR.GetInt32(IX1)
                    End If
                    If STR = "System.Int64" Then
                        .ID = OledbDR.GetInt64(IX1)
                    End If
                    If STR = "System.String" Then
                        .ID = Trim(OledbDR.GetString(IX1)) & ""
                    End If
                    STR = Sqlds.Tables(Tbl_NM).Columns(IX2).DataType.ToString
                    If STR = "System.Decimal" Then
                        .DisplayString = OledbDR.GetDecimal(IX2)
                    End If
                    If STR = "System.Int16" Then
                        .DisplayString = OledbDR.GetInt16(IX2)
                    End If
                    If STR = "System.Int32" Then
                        .DisplayString = OledbDR.GetInt32(IX2)
                    End If
                    If STR = "System.Int64" Then
                        .DisplayString = OledbDR.GetInt64(IX2)
                    End If
                    If STR = "System.String" Then
                        .DisplayString = Trim(OledbDR.GetString(IX2)) & ""
                    End If
                End With
                objNM.Items.Add(ComBoDll1)
            Loop


            OledbDR.Close()
            OledbCon.Close()
            OledbCm.Dispose()
            OledbDR.Dispose()

            OledbCon.Dispose()
            Finally
                ' Runs on success and on failure alike, closing the reader and disposing the
                ' connection again even after the normal close above.
                If OledbDR IsNot Nothing Then OledbDR.Close()
                OledbCon.Dispose()
            End Try
        End If
        If DbKbn = "ORA" Then
            Try
                OraCon.ConnectionString = IniClass.ComminiRard(kbnNM)
                OraDA = New OracleDataAdapter(SqlSET, OraCon)
                ' The same two-pass read as the SqlClient branch, using OracleClient types.
                OraDA.Fill(Sqlds, Tbl_NM)
                OraCon.Open()
                OraCm = New OracleCommand(SqlSET, OraCon)
                OraDR = OraCm.ExecuteReader
                Do While OraDR.Read
                    ComBoDll1 = New ClassComboTxt
                    With ComBoDll1
                        STR = Sqlds.Tables(Tbl_NM).Columns(IX1).DataType.ToString
                        If STR = "System.Decimal" Then
                            .ID = OraDR.GetDecimal(IX1)
                        End If
                        If STR = "System.Int16" Then
                            .ID = OraDR.GetInt16(IX1)
                        End If
                        If STR = "System.Int32" Then
                            .ID = OraDR.GetInt32(IX1)
                        End If
                        If STR = "System.Int64" Then
                            .ID = OraDR.GetInt64(IX1)
                        End If
                        If STR = "System.String" Then
                            .ID = Trim(OraDR.GetString(IX1)) & ""
                        End If
                        STR = Sqlds.Tables(Tbl_NM).Columns(IX2).DataType.ToString
                        If STR = "System.Decimal" Then
                            .DisplayString = OraDR.GetDecimal(IX2)
                        End If
                        If STR = "System.Int16" Then
                            .DisplayString = OraDR.GetInt16(IX2)
                        End If
                        If STR = "System.Int32" Then
                            .DisplayString = OraDR.GetInt32(IX2)
                        End If
                        If STR = "System.Int64" Then
                            .DisplayString = OraDR.GetInt64(IX2)
                        End If
                        If STR = "System.String" Then
                            .DisplayString = Trim(OraDR.GetString(IX2)) & ""
                        End If
                    End With
                    objNM.Items.Add(ComBoDll1)

                Loop
                OraDR.Close()
                OraCon.Close()
                OraCm.Dispose()
                OraDR.Dispose()
                OraCon.Dispose()
            Catch ex As Exception
                If OraDR IsNot Nothing Then OraDR.Close()
                OraCon.Close()
                GoTo ErrProc
            End Try
        End If
        Return True

ErrProc:
        ' The log entry names the program from ClassItem and includes the whole SQL text.
        SysErrRog.ErrLogTextOut(ClassItem.PgId & "(" & ClassItem.PgNM & ")", "CmboSetProc", SqlSET & " 異常終了（致命的エラー）。")
        Return False
    End Function
    ''' <summary>
    ''' Each item's ID is passed to CInt, so it must hold numeric text. For example, with IDs "1"
    ''' and "3" and strTxt "3", index 1 is selected and 1 is returned.
    ''' </summary>
    Public Function textcombHen(ByVal strTxt As String, ByVal objNM As Object) As Integer
        '			例　  Call textcombHen(Txtkbn.Text,CmboKbn)
        ' strTxt      :該当する内容のTextBoxName記載
        ' objNM       :コンボの名前を記載

        Dim ComboSet As ClassComboTxt
        Dim i As Integer
        Dim Iid As Integer
        Dim NOW_ID As Integer
        ' Val reads leading digits only, so "12abc" gives 12 and "" gives 0.
        Iid = Val(strTxt)
        i = 0
        NOW_ID = -1
        ' Items are compared without selecting them, and only a matching item is selected. With
        ' no match, or with an empty combo, -1 is returned and the selection is left alone.
        Do Until i = objNM.Items.Count
            ComboSet = objNM.Items(i)
            If CInt(ComboSet.ID.ToString) = Iid Then
                objNM.SelectedIndex = i
                NOW_ID = i
                Exit Do
            End If
            i = i + 1
        Loop
        Return NOW_ID
    End Function

    ''' <summary>
    ''' Looks the control up by name in the form's own Controls collection, sets SelectedIndex and
    ''' copies the item's DisplayString into Text. Any failure, such as IX out of range, IX -1
    ''' leaving SelectedItem Nothing, or a name that is not found, is logged and swallowed. True is
    ''' returned in every case.
    ''' </summary>
    Public Function CombNmSetFun(ByVal MeForm As Form, ByVal ConNM As String, ByVal IX As Integer)
        Dim ComboSet As ClassComboTxt
        Try
            CType(MeForm.Controls(ConNM), ComboBox).SelectedIndex = IX
            ComboSet = CType(MeForm.Controls(ConNM), ComboBox).SelectedItem
            MeForm.Controls(ConNM).Text = ComboSet.DisplayString.ToString

        Catch ex As Exception
            SysErrRog.ErrLogTextOut(ClassItem.PgId & "(" & ClassItem.PgNM & ")", "CombNmSetFun", "異常終了（選択されたｺﾝﾎﾞBOX内容が存在しません）。")
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Behaves like CombNmSetFun, but takes the combo itself, late bound, instead of a form and a
    ''' control name.
    ''' </summary>
    Public Function CombNmSetFun_obj(ByVal ConNM As Object, ByVal IX As Integer)
        Dim ComboSet As ClassComboTxt
        '   =====================================
        '   ｺﾝﾎﾞBOX内容が存在しない場合
        '   =====================================
        Try
            ConNM.SelectedIndex = IX
            ComboSet = ConNM.SelectedItem
            ConNM.Text = ComboSet.DisplayString.ToString

        Catch ex As Exception
            SysErrRog.ErrLogTextOut(ClassItem.PgId & "(" & ClassItem.PgNM & ")", "CombNmSetFun_obj", "異常終了（選択されたｺﾝﾎﾞBOX内容が存在しません）。")
        End Try
        Return True

    End Function

End Class
