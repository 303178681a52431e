''' <summary>
''' Shows a message box whose text, style and caption come from a database message table, looked up
''' by code. MsgBoxSetFunc gets the connection string through ClassIni and reads the matching row.
''' It substitutes a caller value into the text and returns the user's choice.
''' </summary>
Public Class ClassMsgBox

    ''' <summary>
    ''' メッセージＢＯＸ　セット関数
    ''' </summary>
    ''' <param name="MsgKey">メッセージテーブルのキー番号</param>
    ''' <param name="KeyHNNM">挿入文字（なければブランク）</param>
    Public Function MsgBoxSetFunc(ByVal MsgKey As String, ByVal KeyHNNM As String) As String

        Dim YusenBoxNm As String         '送信先プリンタ名用
        Dim MDBCon As String             'MDB文字列設定
        Dim DBRecdset() As String        'ＤＢレコードセット用
        Dim DBMessg As String            'ＤＢメッセージデータ
        Dim DBTitle As String            'ＤＢタイトルメッセージデータ
        Dim DBFigur As String            'ＤＢメッセージフィギュア
        Dim DBButon As String            'ＤＢメッセージボタン
        Dim DBNOTE As String             'ＤＢメッセージメモ

        Dim idc As Integer
        Dim DataRdSession As New ClassDbIndxMSTRead
        Dim IniCon As New ClassIni

        ' DBButon is preset because the fallback branch does not assign it, so the style OR below
        ' still has a numeric operand.
        DBButon = "0"

        'ローカルＤＢ指定開始
        YusenBoxNm = ""
        ' The connection string is the MSG_SET entry of the INI file. The query embeds MsgKey with
        ' each single quote doubled, so the quote stays inside the SQL literal.
        MDBCon = IniCon.ComminiRard("MSG_SET")

        'メッセージテーブル読込
        DBRecdset = DataRdSession.DbIndxMSTReadFuc _
                   ("MDB",
                    MDBCon,
                    "SELECT * FROM メッセージテーブル WHERE コード = '" & Replace(MsgKey, "'", "''") & "'",
                    "メッセージテーブル", "")

        'レコード件数分データセット
        idc = DBRecdset.Length - 1

        ' A last element of "EOF" or "ERR" selects the fallback message. Otherwise fields 2 to 6
        ' supply the text, the three style parts and the caption.
        If DBRecdset(idc) <> "EOF" And DBRecdset(idc) <> "ERR" Then
            DBMessg = DBRecdset(2)             'ＤＢメッセージデータ
            DBTitle = DBRecdset(3)             'ＤＢタイトルメッセージデータ
            DBFigur = DBRecdset(4)             'ＤＢメッセージフィギュア
            DBButon = DBRecdset(5)             'ＤＢメッセージボタン
            DBNOTE = DBRecdset(6)              'ＤＢメッセージメモ

            '<KEY>文字挿入
            If DBMessg.Contains("KEY") = True Then
                ' Both the half-width KEY and the full-width ＫＥＹ are replaced by KeyHNNM, every
                ' occurrence of each.
                DBMessg = DBMessg.Replace("KEY", KeyHNNM)
            End If
            '<ＫＥＹ>文字挿入
            If DBMessg.Contains("ＫＥＹ") = True Then
                DBMessg = DBMessg.Replace("ＫＥＹ", KeyHNNM)
            End If

        Else
            DBMessg = "メッセージテーブルに存在しないエラーを指定されました。"
            DBTitle = "48"
            DBFigur = "0"
            DBNOTE = "例外エラーメッセージ"
        End If

        ' The three style strings are converted to numbers and ORed into a single style, and
        ' DBNOTE, not DBTitle, becomes the caption. The pressed button's MsgBoxResult is returned
        ' converted to String.
        Return MsgBox(DBMessg, DBFigur Or DBTitle Or DBButon, DBNOTE)

    End Function

End Class
