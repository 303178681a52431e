' Records a settlement for the contract and renewal held in read_T_Hed by turning its payment
' schedule rows into rent income rows. File_INS_UP_Proc opens the database, reads the schedule
' rows for the processing month in display order, and for each one inserts a rent income row, then
' updates that schedule row and the contract header; before the first row it also inserts rows for
' management codes 11 and 17. Amounts come from DataGridViewEXA1, Labe_Yokin and Labe_Sasihiki,
' and new numbers continue from SysCon_r(21). The next free number is written back to system
' control before the connection closes.
Partial Public Class YK1I04F
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after every insert, update and the close succeed; a failed write or close
    ''' shows a message and returns False, while an empty or failed schedule query returns False
    ''' without one.
    ''' </summary>
    Private Function File_INS_UP_Proc()
        Dim sSQLc As String = ""
        ' Incremented after each insert; its final value is the next unused rent income number.
        Dim w_jyu_Renban As Double = 0   '家賃収入№連番
        Dim w_jyu_read As String = ""
        Dim r_jyu_Rec As Integer = 0      '家賃収入済み読込み件数
        Dim jyu_Rec(9) As String         '家賃収入情報１レコード

        Dim sKeiyaku As Integer           '賃貸契約№項目位置
        Dim sKik As Double                '契約更新回数項目位置
        Dim w_Kanri_Name As String
        Dim KR_No As Integer              '管理項目情報データレコード位置

        Dim Nyu_Keikaku_read() As String   '入金予定情報レコード読込
        Dim r_jyu_i As Integer = 0           '入金予定情報読込み件数
        Dim NK_No As Integer              '入金予定情報データレコード位置
        Dim w_Nyukin_Kei As String
        Dim w_Nyukin_Zan As Double        '入金済み預り金合計

        Dim Sikibetu As String
        Dim Syori_YM As String = ""       '処理月

        Dim S_Nyukin_Kei As String = ""   '入金予定金額
        Dim S_Nyukin_Yotei_YM As String = ""    '入金予定年月
        Dim W_KYK_Kik_No As String = ""    '入金予定№

        Dim i_CNT_Kanri As Integer = 0

        w_Nyukin_Kei = ""
        w_Nyukin_Zan = 0
        Sikibetu = ""    '識別
        S_Nyukin_Kei = ""   '入金予定金額
        S_Nyukin_Yotei_YM = ""    '入金予定年月
        W_KYK_Kik_No = ""    '入金予定№

        '処理月の取込み

        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            Return False
        End If

        ' The processing month is the first six characters of header field 13 and goes into the
        ' WHERE clause unquoted, so it must be numeric text.
        Syori_YM = Mid(read_T_Hed(13), 1, 6)

        '入金予定レコード読込み
        '   (賃貸契約№,更新回数,処理月) 

        w_jyu_read = "SELECT * FROM 入金予定情報 WHERE "
        ' Contract number and renewal count are concatenated unquoted; only schedule rows with
        ' data category 9 for that month are selected.
        w_jyu_read &= " 賃貸契約№ = " & read_T_Hed(0) & " AND "
        w_jyu_read &= " 更新回数 = " & read_T_Hed(1) & " AND "
        w_jyu_read &= " データ区分 = " & 9 & " AND "
        w_jyu_read &= " 処理月 = " & Syori_YM & " "

        '入金予定処理表示順番ソート
        w_jyu_read &= " ORDER BY 入金処理表示順番"

        Nyu_Keikaku_read = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, w_jyu_read, "入金予定情報")
        ' The read functions return a record as a string array whose last element carries status,
        ' "EOF" for no record and "ERR" for a failed read. r_jyu_i keeps that index for every
        ' later read, so each record must have the same length.
        r_jyu_i = Nyu_Keikaku_read.Length - 1
        ' When no schedule row matches, nothing is written.
        If Nyu_Keikaku_read(r_jyu_i) = "EOF" Or Nyu_Keikaku_read(r_jyu_i) = "ERR" Then
            Return False
        End If

        i_CNT_Kanri = 0
        ' Rent income numbers continue from system control field 21; each insert consumes one.
        w_jyu_Renban = SysCon_r(21)                                                 '家賃収入№連番

        ' KR_C and KR_R address the amount cell: column 1, starting at row 2 because rows 0 and 1
        ' hold the amounts for codes 11 and 17.
        Dim KR_C As Integer
        Dim KR_R As Integer
        KR_C = 1
        KR_R = 2
Label00:
        '入金予定情報
        Nyu_Keikaku_read = MltRead.DbIndxMltReadFuc(DB_KBN)            '入金予定情報レコード読込
        If Nyu_Keikaku_read(r_jyu_i) = "EOF" Or Nyu_Keikaku_read(r_jyu_i) = "ERR" Then
            GoTo Label01
        End If

        ' The counter equals 1 only on the first pass; the block raises it to 4 and later passes
        ' take it to 5, 6 and up, so the two extra rows are inserted once per save, before the
        ' first schedule row.
        i_CNT_Kanri += 1
        '管理項目コード項目読込
        If i_CNT_Kanri = 1 Then

            i_CNT_Kanri += 1

            '（預かり金処理）
            w_Kanri_Name = "SELECT * FROM 管理項目情報 WHERE "
            w_Kanri_Name = w_Kanri_Name & "管理項目コード = " & 11 & ""
            Dim Kyk_Kanri() As String '（賃貸契約のサブテーブルのレコード）
            Kyk_Kanri = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, w_Kanri_Name, "管理項目情報", "")
            KR_No = Kyk_Kanri.Length - 1
            ' When code 11 is not found only fields 2 and 4 are zeroed; fields 1 and 6 are still
            ' used for the name and display order.
            If Kyk_Kanri(KR_No) = "EOF" Or Kyk_Kanri(KR_No) = "ERR" Then
                Kyk_Kanri(4) = 0
                Kyk_Kanri(2) = 0
            End If
            ' The cell value is rounded to a whole number without separators, e.g. 12345.6 becomes
            ' "12346", so it can go into the SQL unquoted.
            w_Nyukin_Kei = Format(CDbl(DataGridViewEXA1.Item(1, 0).Value), "##0")

            i_CNT_Kanri += 1

            '家賃収入情報への挿入
            sSQLc = ""
            sSQLc = "INSERT INTO 家賃収入情報( "
            sSQLc &= "家賃収入№,"
            sSQLc &= "賃貸契約№,"
            sSQLc &= "更新回数,"
            sSQLc &= "処理月,"
            sSQLc &= "入金日,"
            sSQLc &= "管理項目コード,"

            sSQLc &= "契約者№,"
            sSQLc &= "物件コード,"
            sSQLc &= "物件区分,"
            sSQLc &= "貸付区分,"
            sSQLc &= "契約№,"
            sSQLc &= "管理項目名,"
            sSQLc &= "入金処理表示順番,"

            sSQLc &= "入金予定金額,"
            sSQLc &= "入金予定年月,"
            sSQLc &= "入金口座,"
            sSQLc &= "データ区分,"
            sSQLc &= "預かり金,"

            sSQLc &= "入金金額,"
            sSQLc &= "振込手数料,"
            sSQLc &= "勘定科目ｺｰﾄﾞ,"
            sSQLc &= "集計区分,"
            sSQLc &= "決算更新区分,"
            sSQLc &= "支払い方法,"
            sSQLc &= "精算金,"
            sSQLc &= "解約日,"
            sSQLc &= "入金予定№,"

            sSQLc &= "ＵＰＤ日付,"
            sSQLc &= "ＵＰＤ時間) "

            ' Values follow the column list in order; for this extra row the schedule amount,
            ' schedule month and schedule number are 0, the account code and aggregation category
            ' come from management fields 2 and 4, and 入金口座 comes from schedule field 15.
            sSQLc &= "VALUES(" & w_jyu_Renban & ","
            sSQLc &= Nyu_Keikaku_read(1) & ","
            sSQLc &= Nyu_Keikaku_read(2) & ","
            sSQLc &= Nyu_Keikaku_read(3) & ","

            sSQLc &= "'" & Sei_YMD & "',"
            sSQLc &= "11,"
            sSQLc &= Nyu_Keikaku_read(5) & ","
            sSQLc &= Nyu_Keikaku_read(6) & ","
            sSQLc &= Nyu_Keikaku_read(7) & ","
            sSQLc &= Nyu_Keikaku_read(8) & ","
            sSQLc &= Nyu_Keikaku_read(9) & ","
            sSQLc &= "'" & SqlText(Kyk_Kanri(1)) & "',"
            sSQLc &= Kyk_Kanri(6) & ","

            sSQLc &= "0,"
            sSQLc &= "0,"
            sSQLc &= Nyu_Keikaku_read(15) & "," '入金口座
            sSQLc &= "9,"

            ' 預かり金 and 精算金 are taken from the labels for every inserted row, not split per item;
            ' CDbl throws if the label text is not numeric.
            sSQLc &= CDbl(Labe_Yokin.Text) & ","
            sSQLc &= w_Nyukin_Kei & ","
            sSQLc &= "0,"

            sSQLc &= Kyk_Kanri(2) & ","

            sSQLc &= Kyk_Kanri(4) & ","
            sSQLc &= "0,"
            sSQLc &= "0,"

            sSQLc &= CDbl(Labe_Sasihiki.Text) & ","
            ' The whole of header field 13, not only its first six characters, is stored in 解約日.
            sSQLc &= "'" & SqlText(read_T_Hed(13)) & "',"
            sSQLc &= "0,"
            sSQLc &= "'" & UP_YMD & "',"
            sSQLc &= "'" & UP_TIME & "')"

            If MltIO.DbIndxMltKouFuc(DB_KBN, sSQLc) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
                Return False
            End If
            ' Advanced only after a successful insert so the next row gets a fresh number.
            w_jyu_Renban += 1

            '--------------------------------------17管理項目読込
            w_Kanri_Name = "SELECT * FROM 管理項目情報 WHERE "
            w_Kanri_Name = w_Kanri_Name & "管理項目コード = " & 17 & ""
            Kyk_Kanri = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, w_Kanri_Name, "管理項目情報", "")
            KR_No = Kyk_Kanri.Length - 1
            If Kyk_Kanri(KR_No) = "EOF" Or Kyk_Kanri(KR_No) = "ERR" Then
                Kyk_Kanri(4) = 0
                Kyk_Kanri(2) = 0
            End If
            ' Code 17 follows the same pattern, reading its amount from grid row 1.
            w_Nyukin_Kei = Format(CDbl(DataGridViewEXA1.Item(1, 1).Value), "##0")

            i_CNT_Kanri += 1

            '家賃収入情報への挿入
            sSQLc = ""
            sSQLc = "INSERT INTO 家賃収入情報( "
            sSQLc &= "家賃収入№,"
            sSQLc &= "賃貸契約№,"
            sSQLc &= "更新回数,"
            sSQLc &= "処理月,"
            sSQLc &= "入金日,"
            sSQLc &= "管理項目コード,"

            sSQLc &= "契約者№,"
            sSQLc &= "物件コード,"
            sSQLc &= "物件区分,"
            sSQLc &= "貸付区分,"
            sSQLc &= "契約№,"
            sSQLc &= "管理項目名,"
            sSQLc &= "入金処理表示順番,"

            sSQLc &= "入金予定金額,"
            sSQLc &= "入金予定年月,"
            sSQLc &= "入金口座,"
            sSQLc &= "データ区分,"
            sSQLc &= "預かり金,"

            sSQLc &= "入金金額,"
            sSQLc &= "振込手数料,"
            sSQLc &= "勘定科目ｺｰﾄﾞ,"
            sSQLc &= "集計区分,"
            sSQLc &= "決算更新区分,"
            sSQLc &= "支払い方法,"
            sSQLc &= "精算金,"
            sSQLc &= "解約日,"
            sSQLc &= "入金予定№,"

            sSQLc &= "ＵＰＤ日付,"
            sSQLc &= "ＵＰＤ時間) "

            sSQLc &= "VALUES(" & w_jyu_Renban & ","
            sSQLc &= Nyu_Keikaku_read(1) & ","
            sSQLc &= Nyu_Keikaku_read(2) & ","
            sSQLc &= Nyu_Keikaku_read(3) & ","

            sSQLc &= "'" & Sei_YMD & "',"
            sSQLc &= "17,"
            sSQLc &= Nyu_Keikaku_read(5) & ","
            sSQLc &= Nyu_Keikaku_read(6) & ","
            sSQLc &= Nyu_Keikaku_read(7) & ","
            sSQLc &= Nyu_Keikaku_read(8) & ","
            sSQLc &= Nyu_Keikaku_read(9) & ","
            sSQLc &= "'" & SqlText(Kyk_Kanri(1)) & "',"
            sSQLc &= Kyk_Kanri(6) & ","

            sSQLc &= "0,"
            sSQLc &= "0,"
            sSQLc &= Nyu_Keikaku_read(15) & "," '入金口座
            sSQLc &= "9,"

            sSQLc &= CDbl(Labe_Yokin.Text) & ","
            sSQLc &= w_Nyukin_Kei & ","
            sSQLc &= "0,"

            sSQLc &= Kyk_Kanri(2) & ","

            sSQLc &= Kyk_Kanri(4) & ","
            sSQLc &= "0,"
            sSQLc &= "0,"

            sSQLc &= CDbl(Labe_Sasihiki.Text) & ","
            sSQLc &= "'" & SqlText(read_T_Hed(13)) & "',"
            sSQLc &= "0,"
            sSQLc &= "'" & UP_YMD & "',"
            sSQLc &= "'" & UP_TIME & "')"

            If MltIO.DbIndxMltKouFuc(DB_KBN, sSQLc) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
                Return False
            End If
            w_jyu_Renban += 1
        End If

        w_Kanri_Name = "SELECT * FROM 管理項目情報 WHERE "
        ' Each schedule row looks up the management record for its own code in field 4; only
        ' fields 2 and 4 of that record are used, while the name and display order come from the
        ' schedule row itself.
        w_Kanri_Name = w_Kanri_Name & "管理項目コード = " & Nyu_Keikaku_read(4) & ""
        Dim Kyk_Kanri1() As String '（賃貸契約のサブテーブルのレコード）
        Kyk_Kanri1 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, w_Kanri_Name, "管理項目情報", "")
        KR_No = Kyk_Kanri1.Length - 1
        If Kyk_Kanri1(KR_No) = "EOF" Or Kyk_Kanri1(KR_No) = "ERR" Then
            Kyk_Kanri1(4) = 0
            Kyk_Kanri1(2) = 0
        End If
        ' Schedule record n, counting from 1, reads grid row n + 1, e.g. the third record reads
        ' row 4.
        w_Nyukin_Kei = Format(CDbl(DataGridViewEXA1.Item(KR_C, KR_R).Value), "##0")

        '家賃収入情報への挿入
        sSQLc = ""
        sSQLc = "INSERT INTO 家賃収入情報( "
        sSQLc &= "家賃収入№,"
        sSQLc &= "賃貸契約№,"
        sSQLc &= "更新回数,"
        sSQLc &= "処理月,"
        sSQLc &= "入金日,"
        sSQLc &= "管理項目コード,"

        sSQLc &= "契約者№,"
        sSQLc &= "物件コード,"
        sSQLc &= "物件区分,"
        sSQLc &= "貸付区分,"
        sSQLc &= "契約№,"
        sSQLc &= "管理項目名,"
        sSQLc &= "入金処理表示順番,"

        sSQLc &= "入金予定金額,"
        sSQLc &= "入金予定年月,"
        sSQLc &= "入金口座,"
        sSQLc &= "データ区分,"
        sSQLc &= "預かり金,"

        sSQLc &= "入金金額,"
        sSQLc &= "振込手数料,"
        sSQLc &= "勘定科目ｺｰﾄﾞ,"
        sSQLc &= "集計区分,"
        sSQLc &= "決算更新区分,"
        sSQLc &= "支払い方法,"
        sSQLc &= "精算金,"
        sSQLc &= "解約日,"
        sSQLc &= "入金予定№,"

        sSQLc &= "ＵＰＤ日付,"
        sSQLc &= "ＵＰＤ時間) "

        ' Unlike the extra rows, this row carries the schedule's own code, name (field 10),
        ' display order (field 12), amount (field 11), month (field 13) and schedule number (field
        ' 0).
        sSQLc &= "VALUES(" & w_jyu_Renban & ","
        sSQLc &= Nyu_Keikaku_read(1) & ","
        sSQLc &= Nyu_Keikaku_read(2) & ","
        sSQLc &= Nyu_Keikaku_read(3) & ","

        sSQLc &= "'" & Sei_YMD & "',"
        sSQLc &= Nyu_Keikaku_read(4) & ","
        sSQLc &= Nyu_Keikaku_read(5) & ","
        sSQLc &= Nyu_Keikaku_read(6) & ","
        sSQLc &= Nyu_Keikaku_read(7) & ","
        sSQLc &= Nyu_Keikaku_read(8) & ","
        sSQLc &= Nyu_Keikaku_read(9) & ","
        sSQLc &= "'" & SqlText(Nyu_Keikaku_read(10)) & "',"
        sSQLc &= Nyu_Keikaku_read(12) & ","
        sSQLc &= Nyu_Keikaku_read(11) & ","
        sSQLc &= Nyu_Keikaku_read(13) & ","
        sSQLc &= Nyu_Keikaku_read(15) & ","

        sSQLc &= "9,"

        sSQLc &= CDbl(Labe_Yokin.Text) & ","
        sSQLc &= w_Nyukin_Kei & ","
        sSQLc &= "0,"

        sSQLc &= Kyk_Kanri1(2) & ","

        sSQLc &= Kyk_Kanri1(4) & ","
        sSQLc &= "0,"
        sSQLc &= "0,"

        sSQLc &= CDbl(Labe_Sasihiki.Text) & ","
        sSQLc &= "'" & SqlText(read_T_Hed(13)) & "',"
        sSQLc &= Nyu_Keikaku_read(0) & ","
        sSQLc &= "'" & UP_YMD & "',"
        sSQLc &= "'" & UP_TIME & "')"

        If MltIO.DbIndxMltKouFuc(DB_KBN, sSQLc) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
            Return False
        End If
        w_jyu_Renban += 1

        '入金予定更新
        sSQLc = ""
        sSQLc &= "UPDATE 入金予定情報 SET "
        sSQLc &= " 入金日 = '" & Sei_YMD & "',"
        sSQLc &= " 預かり金 = " & CDbl(Labe_Yokin.Text) & ","
        ' The same rounded grid amount is written back to the schedule row and compared against
        ' field 22 below.
        sSQLc &= " 入金金額 = " & w_Nyukin_Kei
        ' The payment is marked complete only when the entered amount reaches the 税抜き金額.
        ' For example, due 80000 and paid 80000 sets 9, while paid 50000 leaves the flag as it
        ' was.
        If CDbl(w_Nyukin_Kei) >= CDbl(Nyu_Keikaku_read(22)) Then
            sSQLc &= ", 入金完了区分 = " & 9
        End If
        sSQLc &= " ,ＵＰＤ日付 = '" & UP_YMD & "',"
        sSQLc &= " ＵＰＤ時間 = '" & UP_TIME & "'"
        sSQLc &= " WHERE "
        sSQLc &= " 入金予定№ = " & Nyu_Keikaku_read(0)
        ' Only the schedule row whose number is in field 0 is updated.
        If MltIO.DbIndxMltKouFuc(DB_KBN, sSQLc) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
            Return False
        End If
        '賃貸契約

        sSQLc = ""
        ' The contract header is updated on every pass with the same date and amount, so the last
        ' pass leaves the same values as the first.
        sSQLc &= "UPDATE 賃貸契約ヘッダー情報 SET "
        sSQLc &= " 精算日 = '" & Sei_YMD & "',"

        sSQLc &= " 精算金 = " & CDbl(Labe_Sasihiki.Text) & ","
        sSQLc &= " ＵＰＤ日付 = '" & UP_YMD & "',"
        sSQLc &= " ＵＰＤ時間 = '" & UP_TIME & "'"
        sSQLc &= " WHERE "
        sSQLc &= " 賃貸契約№ = " & Nyu_Keikaku_read(1) & " AND "
        sSQLc &= " 更新回数 = " & Nyu_Keikaku_read(2) & ""
        If MltIO.DbIndxMltKouFuc(DB_KBN, sSQLc) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ヘッダー情報)")
            Return False
        End If

        ' Move to the next grid row before reading the next schedule record.
        KR_R += 1
        GoTo Label00
Label01:
        'システムコントロール家賃入金№update
        sSQLc = ""
        sSQLc &= "UPDATE システムコントロール情報 SET "
        ' Stores the next unused number: starting from 500, two extra rows and three schedule rows
        ' make five inserts and leave 505.
        sSQLc &= " 家賃収入№ = " & w_jyu_Renban & " "
        sSQLc &= " WHERE "
        sSQLc &= " ＫＥＹ = " & 1
        If MltIO.DbIndxMltKouFuc(DB_KBN, sSQLc) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
            Return False
        End If

        ' Closing is the last step; a failed close returns False even though every write was
        ' already issued.
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal by doubling each quote, e.g. it's becomes
    ''' it''s; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

End Class
