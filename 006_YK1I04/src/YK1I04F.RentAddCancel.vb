Imports GarneNo
Imports OrgUCDataGridViewEX
Imports OrgUCDataGridViewEXA

Partial Public Class YK1I04F
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------
    'TITLE　： 入金処理登録処理  
    'DATE　 ： 2013/02/25
    '-----------------------------------------------
    Private Function File_Add_UP_Proc()
        ' Posts the payments entered on this form. For each scheduled payment row of the contract
        ' in read_T_Hed for the processing month, it writes a 家賃収入情報 row, adds the entered amount
        ' to the schedule and stamps the settlement on the contract header, then advances the
        ' income-number counter. The function has no return type, so the caller gets an Object
        ' that is True only when every statement and the close succeed, and False otherwise.
        Dim File_Read As String
        Dim KYK_Sele As String
        Dim KYK_r_max As Integer
        Dim KYK_max As Integer
        Dim KNR_max As Integer
        Dim KNR_i As Integer
        Dim KYK_ij As Integer
        Dim KYK_i As Integer
        Dim ADR_MST() As String
        Dim UriKbn_Code As String
        Dim SyoriNengetu As String
        Dim KYK_Code As String
        Dim KNR_Code As String
        Dim KanriMs_Sele As String
        Dim read_KNR() As String
        Dim KYK_No As Double
        Dim READ_NYK() As String
        Dim KNR_No As Double
        Dim DataSyoriTuki As String
        Dim MoveWk As String
        Dim SeisanKin As Double

        ' Start as failure, so every early Exit Function below reports False.
        File_Add_UP_Proc = False

        '-----------------------------------------------
        '初期処理
        '-----------------------------------------------
        File_Read = ""
        KYK_Sele = ""
        KanriMs_Sele = ""
        KYK_r_max = 0
        ReDim read_KNR(9)
        KYK_No = 0
        KNR_No = 0
        KYK_Code = ""
        KNR_Code = ""
        DataSyoriTuki = ""
        KYK_max = 0
        KNR_max = 0
        KNR_i = 0
        KYK_ij = 0
        KYK_i = 0
        MoveWk = ""
        UriKbn_Code = ""
        SyoriNengetu = ""
        SeisanKin = 0

        ' All later reads and writes go through DB_KBN, so the open must succeed first; on failure
        ' a message is shown and False is returned.
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")			'「データベースＯＰＥＮエラーです。」
            Exit Function
        End If

        ' The first six characters of the header value that is also written as 解約日 select the
        ' processing month, e.g. "20130225" gives "201302", which is then compared with 処理月
        ' unquoted.
        DataSyoriTuki = Mid(read_T_Hed(13), 1, 6)

        ' Selects the data-class 9 schedule rows of this contract and renewal count for that
        ' month, ordered by display order; the order matters because each row's amount is taken
        ' from the grid by position, not by key.
        KYK_Sele = "SELECT * FROM 入金予定情報 WHERE "
        KYK_Sele = KYK_Sele & " 賃貸契約№ = " & read_T_Hed(0) & " AND "			'賃貸契約№
        KYK_Sele = KYK_Sele & " 更新回数 = " & read_T_Hed(1) & " AND "
        KYK_Sele = KYK_Sele & " データ区分 = 9 AND "
        KYK_Sele = KYK_Sele & " 処理月 = " & DataSyoriTuki & " "		'処理対象月
        KYK_Sele = KYK_Sele & " ORDER BY 入金処理表示順番"

        '対象データより設定条件に一致するデータＡＤＤ
        READ_NYK = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, KYK_Sele, "入金予定情報")
        ' The reader returns fields as a string array whose last element carries the status; that
        ' index is kept and reused for every later record, so each read is expected to return the
        ' same field count.
        KYK_r_max = READ_NYK.Length - 1

        ' No matching schedule row (EOF) or a read error ends the function with False before
        ' anything is written.
        If READ_NYK(KYK_r_max) = "EOF" Or READ_NYK(KYK_r_max) = "ERR" Then Exit Function

        ' KNR_No counts fetched rows; only its first increment to 1 triggers the extra 11/17 rows
        ' below, and later increments push it past 1, so that block never repeats.
        KNR_No = 0							'家賃収入№初期化
        ' KYK_No is the next 家賃収入№ to issue; it is taken from system control, incremented after
        ' each insert, and its final value is written back at the end.
        KYK_No = CDbl(SysCon_r(21))			'システムコントロール情報から家賃収入№取得
        ' Grid column 1 holds the amounts; rows 0 and 1 are reserved for items 11 and 17, so the
        ' scheduled rows start at grid row 2.
        KYK_ij = 1
        KYK_i = 2

        ' Settlement amount from the difference label (plus for payout, minus for collection); the
        ' same value goes into every inserted row and into the header. CDbl throws if the label
        ' text is not numeric.
        SeisanKin = CDbl(Labe_Sasihiki.Text)									'精算金（支払＋・徴収－）


        ' Each pass fetches the next record first and processes it only if it is not EOF/ERR, so
        ' the array returned by the open call is used only for its status element.
        Do Until READ_NYK(KYK_r_max) = "EOF" Or READ_NYK(KYK_r_max) = "ERR"
            READ_NYK = MltRead.DbIndxMltReadFuc(DB_KBN)			'次レコードリード

            If READ_NYK(KYK_r_max) = "EOF" Or READ_NYK(KYK_r_max) = "ERR" Then Exit Do			'次レコードがない時はブレイク処理へ

            KNR_No = KNR_No + 1
            ' On the first record, two extra income rows are inserted before the scheduled item:
            ' item 11 with the grid row 0 amount and item 17 with the grid row 1 amount. Both
            ' reuse this record's contract, property and account fields but carry a zero planned
            ' amount and month and 入金予定№ 0.
            If KNR_No = 1 Then
                KNR_No = KNR_No + 1

                '前家賃項目のデータ更新
                KanriMs_Sele = "SELECT * FROM 管理項目情報 WHERE 管理項目コード = 11"
                ' Looks up the item master for code 11 to get its name (1), account code (2),
                ' aggregation class (4) and display order (6).
                ADR_MST = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, KanriMs_Sele, "管理項目情報", "")
                KYK_max = ADR_MST.Length - 1

                ' When the master row is missing or unreadable, only the account code and
                ' aggregation class are zeroed; name and display order are still read from the
                ' same array positions.
                If ADR_MST(KYK_max) = "EOF" Or ADR_MST(KYK_max) = "ERR" Then
                    ADR_MST(4) = 0                        '集計区分をクリア
                    ADR_MST(2) = 0       				'勘定科目ｺｰﾄﾞをクリア
                End If

                '入金額(前家賃)
                MoveWk = Format(CDbl(DataGridViewEXA1(1, 0).Value), "##0")

                KNR_No = KNR_No + 1
                File_Read = ""
                File_Read = "INSERT INTO 家賃収入情報( "
                File_Read = File_Read & "家賃収入№,"
                File_Read = File_Read & "賃貸契約№,"
                File_Read = File_Read & "更新回数,"
                File_Read = File_Read & "処理月,"
                File_Read = File_Read & "入金日,"
                File_Read = File_Read & "管理項目コード,"
                File_Read = File_Read & "契約者№,"
                File_Read = File_Read & "物件コード,"
                File_Read = File_Read & "物件区分,"
                File_Read = File_Read & "貸付区分,"
                File_Read = File_Read & "契約№,"
                File_Read = File_Read & "管理項目名,"
                File_Read = File_Read & "入金処理表示順番,"
                File_Read = File_Read & "入金予定金額,"
                File_Read = File_Read & "入金予定年月,"
                File_Read = File_Read & "入金口座,"
                File_Read = File_Read & "データ区分,"
                File_Read = File_Read & "預かり金,"
                File_Read = File_Read & "入金金額,"
                File_Read = File_Read & "振込手数料,"
                File_Read = File_Read & "勘定科目ｺｰﾄﾞ,"
                File_Read = File_Read & "集計区分,"
                File_Read = File_Read & "決算更新区分,"
                File_Read = File_Read & "支払い方法,"
                File_Read = File_Read & "精算金,"
                File_Read = File_Read & "解約日,"
                File_Read = File_Read & "入金予定№,"
                File_Read = File_Read & "ＵＰＤ日付,"
                File_Read = File_Read & "ＵＰＤ時間) "
                File_Read = File_Read & "VALUES("

                ' Values are concatenated straight into the SQL text: numeric fields unquoted,
                ' dates and names in single quotes.
                File_Read = File_Read & CStr(KYK_No) & ","							'家賃収入№
                File_Read = File_Read & READ_NYK(1) & ","								'賃貸契約№
                File_Read = File_Read & READ_NYK(2) & ","								'更新回数
                File_Read = File_Read & READ_NYK(3) & ","								'処理月
                File_Read = File_Read & "'" & Sei_YMD & "',"							'入金日
                File_Read = File_Read & "11" & ","										'前家賃項目№
                File_Read = File_Read & READ_NYK(5) & ","								'入金予定情報 契約者№
                File_Read = File_Read & READ_NYK(6) & ","								'入金予定情報 物件コード
                File_Read = File_Read & READ_NYK(7) & ","								'入金予定情報 物件区分
                File_Read = File_Read & READ_NYK(8) & ","								'入金予定情報 貸付区分
                File_Read = File_Read & READ_NYK(9) & ","								'入金予定情報 契約№
                ' Single quotes in the item name are doubled so the name stays one SQL string
                ' literal.
                File_Read = File_Read & "'" & Replace(ADR_MST(1), "'", "''") & "',"		'管理項目情報管理項目名セット
                File_Read = File_Read & ADR_MST(6) & ","								'管理項目情報表示順取得
                File_Read = File_Read & "0" & ","									'入金予定金額０クリア
                File_Read = File_Read & "0" & ","									'入金予定年月０クリア
                File_Read = File_Read & READ_NYK(15) & ","								'入金口座
                File_Read = File_Read & "9" & ","										'データ区分
                ' The label text is converted to a number and back, so the statement receives a
                ' plain numeric string.
                File_Read = File_Read & CStr(CDbl(Labe_Yokin.Text)) & ","				'預かり金
                File_Read = File_Read & MoveWk & ","									'入金金額
                File_Read = File_Read & "0" & ","										'振込手数料
                File_Read = File_Read & ADR_MST(2) & ","								'勘定科目ｺｰﾄﾞ
                File_Read = File_Read & ADR_MST(4) & ","								'集計区分
                File_Read = File_Read & "0" & ","										'決算更新区分
                File_Read = File_Read & "0" & ","										'支払い方法
                File_Read = File_Read & CStr(SeisanKin) & ","							'精算金
                File_Read = File_Read & "'" & read_T_Hed(13) & "',"						'解約日
                File_Read = File_Read & "0" & ","										'入金予定№（０をセット）
                File_Read = File_Read & "'" & UP_YMD & "',"								'ＵＰＤ日付セット
                File_Read = File_Read & "'" & UP_TIME & "')"								'ＵＰＤ時間セット

                ' A failed insert shows a message and returns False without running the remaining
                ' statements.
                If MltIO.DbIndxMltKouFuc(DB_KBN, File_Read) = False Then
                    OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
                    Exit Function
                End If

                ' Each inserted row consumes one number, e.g. counter 100 gives item 11 number 100
                ' and item 17 number 101.
                KYK_No = KYK_No + 1

                '後家賃項目のデータ更新
                KanriMs_Sele = "SELECT * FROM 管理項目情報 WHERE 管理項目コード = 17"
                ' Same lookup and fallback as for item 11, now for item 17.
                ADR_MST = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, KanriMs_Sele, "管理項目情報", "")
                KYK_max = ADR_MST.Length - 1

                If ADR_MST(KYK_max) = "EOF" Or ADR_MST(KYK_max) = "ERR" Then
                    ADR_MST(4) = 0                        '集計区分をクリア
                    ADR_MST(2) = 0       				'勘定科目ｺｰﾄﾞをクリア
                End If

                ' "##0" renders the grid value as a whole number without separators, e.g. 50000
                ' becomes "50000", so it can go into the SQL text and later back through CDbl.
                MoveWk = Format(CDbl(DataGridViewEXA1(1, 1).Value), "##0")

                KNR_No = KNR_No + 1
                File_Read = ""
                File_Read = "INSERT INTO 家賃収入情報( "
                File_Read = File_Read & "家賃収入№,"
                File_Read = File_Read & "賃貸契約№,"
                File_Read = File_Read & "更新回数,"
                File_Read = File_Read & "処理月,"
                File_Read = File_Read & "入金日,"
                File_Read = File_Read & "管理項目コード,"
                File_Read = File_Read & "契約者№,"
                File_Read = File_Read & "物件コード,"
                File_Read = File_Read & "物件区分,"
                File_Read = File_Read & "貸付区分,"
                File_Read = File_Read & "契約№,"
                File_Read = File_Read & "管理項目名,"
                File_Read = File_Read & "入金処理表示順番,"
                File_Read = File_Read & "入金予定金額,"
                File_Read = File_Read & "入金予定年月,"
                File_Read = File_Read & "入金口座,"
                File_Read = File_Read & "データ区分,"
                File_Read = File_Read & "預かり金,"
                File_Read = File_Read & "入金金額,"
                File_Read = File_Read & "振込手数料,"
                File_Read = File_Read & "勘定科目ｺｰﾄﾞ,"
                File_Read = File_Read & "集計区分,"
                File_Read = File_Read & "決算更新区分,"
                File_Read = File_Read & "支払い方法,"
                File_Read = File_Read & "精算金,"
                File_Read = File_Read & "解約日,"
                File_Read = File_Read & "入金予定№,"
                File_Read = File_Read & "ＵＰＤ日付,"
                File_Read = File_Read & "ＵＰＤ時間) "
                File_Read = File_Read & "VALUES("

                File_Read = File_Read & CStr(KYK_No) & ","							'家賃収入№
                File_Read = File_Read & READ_NYK(1) & ","								'賃貸契約№
                File_Read = File_Read & READ_NYK(2) & ","								'更新回数
                File_Read = File_Read & READ_NYK(3) & ","								'処理月
                File_Read = File_Read & "'" & Sei_YMD & "',"							'入金日
                File_Read = File_Read & "17" & ","										'管理項目コード
                File_Read = File_Read & READ_NYK(5) & ","								'入金予定情報 契約者№
                File_Read = File_Read & READ_NYK(6) & ","								'入金予定情報 物件コード
                File_Read = File_Read & READ_NYK(7) & ","								'入金予定情報 物件区分
                File_Read = File_Read & READ_NYK(8) & ","								'入金予定情報 貸付区分
                File_Read = File_Read & READ_NYK(9) & ","								'入金予定情報 契約№
                File_Read = File_Read & "'" & Replace(ADR_MST(1), "'", "''") & "',"		'管理項目情報管理項目名セット
                File_Read = File_Read & ADR_MST(6) & ","								'管理項目情報表示順取得
                File_Read = File_Read & "0" & ","									'入金予定金額０クリア
                File_Read = File_Read & "0" & ","									'入金予定年月０クリア
                File_Read = File_Read & READ_NYK(15) & ","								'入金口座
                File_Read = File_Read & "9" & ","										'データ区分
                File_Read = File_Read & CStr(CDbl(Labe_Yokin.Text)) & ","				'預かり金
                File_Read = File_Read & MoveWk & ","									'入金金額
                File_Read = File_Read & "0" & ","										'振込手数料
                File_Read = File_Read & ADR_MST(2) & ","								'勘定科目ｺｰﾄﾞ
                File_Read = File_Read & ADR_MST(4) & ","								'集計区分
                File_Read = File_Read & "0" & ","										'決算更新区分
                File_Read = File_Read & "0" & ","										'支払い方法
                File_Read = File_Read & CStr(SeisanKin) & ","							'精算金
                File_Read = File_Read & "'" & read_T_Hed(13) & "',"						'解約日
                File_Read = File_Read & "0" & ","										'入金予定№（０をセット）
                File_Read = File_Read & "'" & UP_YMD & "',"								'ＵＰＤ日付セット
                File_Read = File_Read & "'" & UP_TIME & "')"								'ＵＰＤ時間セット

                If MltIO.DbIndxMltKouFuc(DB_KBN, File_Read) = False Then
                    OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
                    Exit Function
                End If

                ' After this, the first scheduled item receives the next number, 102 in the
                ' example above.
                KYK_No = KYK_No + 1
            End If

            '入金予定情報の管理項目
            KanriMs_Sele = "SELECT * FROM 管理項目情報 WHERE 管理項目コード = " & READ_NYK(4)
            ' Master lookup for the item code of the scheduled row; only the account code and
            ' aggregation class are taken from it, since name and display order come from the
            ' schedule itself.
            ADR_MST = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, KanriMs_Sele, "管理項目情報", "")
            KYK_max = ADR_MST.Length - 1
            If ADR_MST(KYK_max) = "EOF" Or ADR_MST(KYK_max) = "ERR" Then
                ADR_MST(4) = 0                        '集計区分をクリア
                ADR_MST(2) = 0       					'勘定科目ｺｰﾄﾞをクリア
            End If

            ' Amount for this scheduled row comes from grid row KYK_i, e.g. the third scheduled
            ' row reads row 4.
            MoveWk = Format(CDbl(DataGridViewEXA1(KYK_ij, KYK_i).Value), "##0")

            File_Read = ""
            File_Read = "INSERT INTO 家賃収入情報( "
            File_Read = File_Read & "家賃収入№,"
            File_Read = File_Read & "賃貸契約№,"
            File_Read = File_Read & "更新回数,"
            File_Read = File_Read & "処理月,"
            File_Read = File_Read & "入金日,"
            File_Read = File_Read & "管理項目コード,"
            File_Read = File_Read & "契約者№,"
            File_Read = File_Read & "物件コード,"
            File_Read = File_Read & "物件区分,"
            File_Read = File_Read & "貸付区分,"
            File_Read = File_Read & "契約№,"
            File_Read = File_Read & "管理項目名,"
            File_Read = File_Read & "入金処理表示順番,"
            File_Read = File_Read & "入金予定金額,"
            File_Read = File_Read & "入金予定年月,"
            File_Read = File_Read & "入金口座,"
            File_Read = File_Read & "データ区分,"
            File_Read = File_Read & "預かり金,"
            File_Read = File_Read & "入金金額,"
            File_Read = File_Read & "振込手数料,"
            File_Read = File_Read & "勘定科目ｺｰﾄﾞ,"
            File_Read = File_Read & "集計区分,"
            File_Read = File_Read & "決算更新区分,"
            File_Read = File_Read & "支払い方法,"
            File_Read = File_Read & "精算金,"
            File_Read = File_Read & "解約日,"
            File_Read = File_Read & "入金予定№,"
            File_Read = File_Read & "ＵＰＤ日付,"
            File_Read = File_Read & "ＵＰＤ時間) "
            File_Read = File_Read & "VALUES("

            File_Read = File_Read & CStr(KYK_No) & ","							'家賃収入№
            File_Read = File_Read & READ_NYK(1) & ","								'賃貸契約№
            File_Read = File_Read & READ_NYK(2) & ","								'更新回数
            File_Read = File_Read & READ_NYK(3) & ","								'処理月
            File_Read = File_Read & "'" & Sei_YMD & "',"							'入金日
            File_Read = File_Read & READ_NYK(4) & ","								'管理項目コード
            File_Read = File_Read & READ_NYK(5) & ","								'入金予定情報 契約者№
            File_Read = File_Read & READ_NYK(6) & ","								'入金予定情報 物件コード
            File_Read = File_Read & READ_NYK(7) & ","								'入金予定情報 物件区分
            File_Read = File_Read & READ_NYK(8) & ","								'入金予定情報 貸付区分
            File_Read = File_Read & READ_NYK(9) & ","								'入金予定情報 契約№
            ' Name, display order, planned amount and planned month are copied from the schedule
            ' row (fields 10, 12, 11, 13), unlike the 11/17 rows, which use the master and zeros.
            File_Read = File_Read & "'" & Replace(READ_NYK(10), "'", "''") & "',"	'入金予定情報 管理項目名
            File_Read = File_Read & READ_NYK(12) & ","								'入金処理表示順番
            File_Read = File_Read & READ_NYK(11) & ","								'入金予定金額
            File_Read = File_Read & READ_NYK(13) & ","								'入金予定年月
            File_Read = File_Read & READ_NYK(15) & ","								'入金口座
            File_Read = File_Read & "9" & ","										'データ区分
            File_Read = File_Read & CStr(CDbl(Labe_Yokin.Text)) & ","				'預かり金
            File_Read = File_Read & MoveWk & ","									'入金金額
            File_Read = File_Read & "0" & ","										'振込手数料
            File_Read = File_Read & ADR_MST(2) & ","								'勘定科目ｺｰﾄﾞ
            File_Read = File_Read & ADR_MST(4) & ","								'集計区分
            File_Read = File_Read & "0" & ","										'決算更新区分
            File_Read = File_Read & "0" & ","										'支払い方法
            File_Read = File_Read & CStr(SeisanKin) & ","							'精算金
            File_Read = File_Read & "'" & read_T_Hed(13) & "',"						'解約日
            ' Links the income row to its schedule row; the 11/17 rows carry 0 here.
            File_Read = File_Read & READ_NYK(0) & ","								'入金予定№
            File_Read = File_Read & "'" & UP_YMD & "',"								'ＵＰＤ日付セット
            File_Read = File_Read & "'" & UP_TIME & "')"							'ＵＰＤ時間セット

            If MltIO.DbIndxMltKouFuc(DB_KBN, File_Read) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
                Exit Function
            End If

            KYK_No = KYK_No + 1

            '処理対象項目を更新（入金日・金額計上）
            File_Read = ""
            File_Read = File_Read & "UPDATE 入金予定情報 SET "
            File_Read = File_Read & " 入金日 = " & "'" & Sei_YMD & "',"								'入金日
            ' The entered amount is added to the amount already recorded in field 18, so repeated
            ' postings accumulate: e.g. 30000 already paid plus 20000 entered gives 50000.
            File_Read = File_Read & " 入金金額 = " & CDbl(MoveWk) + CDbl(READ_NYK(18))				'入金金額

            '入金完了区分（入金金額>=税抜き金額ならば完了とする）
            If CDbl(MoveWk) + CDbl(READ_NYK(18)) >= CDbl(READ_NYK(22)) Then
                ' Set only when the accumulated amount reaches field 22: 50000 against 50000 marks
                ' the row complete, while with 45000 the flag column is left untouched rather than
                ' cleared.
                File_Read = File_Read & ", 入金完了区分 = 9"
            End If

            'ＵＰＤ日付ＵＰＤ時間
            File_Read = File_Read & " ,ＵＰＤ日付 = " & "'" & UP_YMD & "',"
            File_Read = File_Read & " ＵＰＤ時間 = " & "'" & UP_TIME & "'"
            File_Read = File_Read & " WHERE "
            File_Read = File_Read & " 入金予定№ = " & READ_NYK(0)
            ' Updates exactly one schedule row, matched by its 入金予定№.
            If MltIO.DbIndxMltKouFuc(DB_KBN, File_Read) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                Exit Function
            End If

            '精算日・精算金UP(賃貸契約ヘッダー情報)
            File_Read = ""
            ' The header update runs once per scheduled row with identical values, so the result
            ' equals a single update: 精算日 gets the payment date and 精算金 the label's amount.
            File_Read = File_Read & "UPDATE 賃貸契約ヘッダー情報 SET "
            File_Read = File_Read & " 精算日 = " & "'" & Sei_YMD & "',"		'精算日
            File_Read = File_Read & " 精算金 = " & SeisanKin & ","				'精算金（入金処理画面でセットされたもの）
            'ＵＰＤ日付ＵＰＤ時間
            File_Read = File_Read & " ＵＰＤ日付 = " & "'" & UP_YMD & "',"
            File_Read = File_Read & " ＵＰＤ時間 = " & "'" & UP_TIME & "'"

            File_Read = File_Read & " WHERE "
            File_Read = File_Read & " 賃貸契約№ = " & READ_NYK(1) & " AND "
            File_Read = File_Read & " 更新回数 = " & READ_NYK(2)

            If MltIO.DbIndxMltKouFuc(DB_KBN, File_Read) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ヘッダー情報)")
                Exit Function
            End If
            ' Advance to the grid row that matches the next scheduled record.
            KYK_i = KYK_i + 1
        Loop

        '家賃収入№更新
        File_Read = ""
        ' Stores the next unused 家賃収入№: with counter 100 and three scheduled rows, numbers 100 to
        ' 104 are issued and 105 is saved. If an earlier step exits, this write is skipped.
        File_Read = File_Read & "UPDATE システムコントロール情報 SET "
        File_Read = File_Read & " 家賃収入№ = " & CStr(KYK_No) & " "
        File_Read = File_Read & " WHERE "
        File_Read = File_Read & " ＫＥＹ = 1"
        If MltIO.DbIndxMltKouFuc(DB_KBN, File_Read) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
            Exit Function
        End If


        ' The function reports True only after the close also succeeds.
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")			'「データベースＣＬＯＳＥエラーです。」
            Exit Function
        End If

        File_Add_UP_Proc = True

    End Function

    '-----------------------------------------------
    'TITLE　： 入金処理全件取消処理  
    'DATE　 ： 2013/02/25
    '-----------------------------------------------
    Private Function File_ALL_DL_Proc()
        ' Cancels every posting for the contract in read_T_Hed and its processing month. It
        ' deletes the month's 家賃収入情報 rows once, then zeroes the payment date, deposit, amount and
        ' completion flag on each schedule row and resets the header settlement. Returns an Object
        ' holding True on full success, False otherwise.
        Dim File_Read As String
        Dim KYK_Sele As String
        Dim KYK_r_max As Integer
        Dim KYK_max As Integer
        Dim KNR_max As Integer
        Dim KNR_i As Integer
        Dim KYK_ij As Integer
        Dim KYK_i As Integer
        Dim UriKbn_Code As String
        Dim SyoriNengetu As String
        Dim KYK_Code As String
        Dim KNR_Code As String
        Dim KanriMs_Sele As String
        Dim read_KNR() As String
        Dim YYY_No As Double
        Dim READ_NYK() As String
        Dim KNR_No As Double
        Dim DataSyoriTuki As String
        Dim MoveWk As String

        File_ALL_DL_Proc = False

        '-----------------------------------------------
        '初期処理
        '-----------------------------------------------
        File_Read = ""
        KYK_Sele = ""
        KanriMs_Sele = ""
        KYK_r_max = 0
        ReDim read_KNR(9)
        YYY_No = 0
        KNR_No = 0
        KYK_Code = ""
        KNR_Code = ""
        DataSyoriTuki = ""
        KYK_max = 0
        KNR_max = 0
        KNR_i = 0
        KYK_ij = 0
        KYK_i = 0
        MoveWk = ""
        UriKbn_Code = ""
        SyoriNengetu = ""

        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")			'「データベースＯＰＥＮエラーです。」
            Exit Function
        End If

        ' Same month derivation and schedule query as in File_Add_UP_Proc, so the rows reset here
        ' are the ones posting would have touched.
        DataSyoriTuki = Mid(read_T_Hed(13), 1, 6)

        '更新データ該当チェック
        KYK_Sele = "SELECT * FROM 入金予定情報 WHERE "
        KYK_Sele = KYK_Sele & " 賃貸契約№ = " & read_T_Hed(0) & " AND "			'賃貸契約№
        KYK_Sele = KYK_Sele & " 更新回数 = " & read_T_Hed(1) & " AND "
        KYK_Sele = KYK_Sele & " データ区分 = 9 AND "
        KYK_Sele = KYK_Sele & " 処理月 = " & DataSyoriTuki & " "		'処理対象月
        KYK_Sele = KYK_Sele & " ORDER BY 入金処理表示順番"

        READ_NYK = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, KYK_Sele, "入金予定情報")
        KYK_r_max = READ_NYK.Length - 1

        ' With no schedule row for the month, nothing is deleted or reset and False is returned.
        If READ_NYK(KYK_r_max) = "EOF" Or READ_NYK(KYK_r_max) = "ERR" Then Exit Function

        ' Here KNR_No is a one-shot flag: 0 until the delete below has run, then 1.
        KNR_No = 0								'家賃収入情報削除フラグ初期化
        ' The system-control 家賃収入№ counter is not written back here, so numbers already issued
        ' stay consumed.
        YYY_No = CDbl(SysCon_r(21))			'システムコントロール情報から家賃収入№取得
        KYK_ij = 1
        KYK_i = 1

        Do Until READ_NYK(KYK_r_max) = "EOF" Or READ_NYK(KYK_r_max) = "ERR"

            READ_NYK = MltRead.DbIndxMltReadFuc(DB_KBN)			'次レコードリード
            If READ_NYK(KYK_r_max) = "EOF" Or READ_NYK(KYK_r_max) = "ERR" Then						'次レコードがない時はブレイク処理へ
                Exit Do
            End If

            ' The delete runs once, on the first fetched record, using that record's 処理月, which
            ' equals the queried month because of the WHERE clause.
            If KNR_No = 0 Then
                KNR_No = 1
                '家賃収入情報該当データ削除

                File_Read = ""
                ' Removes all income rows for the contract, renewal and month, including the 11/17
                ' rows, which have no schedule link; rows of other months stay.
                File_Read = "DELETE FROM 家賃収入情報 WHERE "
                File_Read = File_Read & "賃貸契約№ = " & read_T_Hed(0) & " AND "
                File_Read = File_Read & "更新回数 = " & read_T_Hed(1) & " AND "
                File_Read = File_Read & "処理月 = " & READ_NYK(3) & " "

                If MltIO.DbIndxMltKouFuc(DB_KBN, File_Read) = False Then
                    OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
                    Exit Function
                End If
            End If

            '処理対象項目を更新（入金日・金額クリア）
            File_Read = ""
            File_Read = File_Read & "UPDATE 入金予定情報 SET "
            ' '00000000' is written as the cleared date; the same text is used for the header's
            ' 精算日 below.
            File_Read = File_Read & " 入金日 = " & "'00000000',"						'入金日
            File_Read = File_Read & " 預かり金 = " & "0" & ","							'預かり金クリア
            ' Clearing rather than subtracting discards all amounts accumulated by earlier
            ' postings in this month.
            File_Read = File_Read & " 入金金額 = " & "0" & " "							'入金金額クリア

            '入金完了区分クリア
            File_Read = File_Read & ", 入金完了区分 = 0"

            'ＵＰＤ日付ＵＰＤ時間
            File_Read = File_Read & " ,ＵＰＤ日付 = " & "'" & UP_YMD & "',"
            File_Read = File_Read & " ＵＰＤ時間 = " & "'" & UP_TIME & "'"
            File_Read = File_Read & " WHERE "
            File_Read = File_Read & " 入金予定№ = " & READ_NYK(0)
            If MltIO.DbIndxMltKouFuc(DB_KBN, File_Read) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                Exit Function
            End If

            '精算日・精算金初期化(賃貸契約ヘッダー情報)
            File_Read = ""
            ' Resets the settlement date and amount on the header once per scheduled row;
            ' repeating it does not change the result.
            File_Read = File_Read & "UPDATE 賃貸契約ヘッダー情報 SET "
            File_Read = File_Read & " 精算日 = " & "'00000000',"		'精算日
            File_Read = File_Read & " 精算金 = " & "0" & ","				'精算金
            'ＵＰＤ日付ＵＰＤ時間
            File_Read = File_Read & " ＵＰＤ日付 = " & "'" & UP_YMD & "',"
            File_Read = File_Read & " ＵＰＤ時間 = " & "'" & UP_TIME & "'"

            File_Read = File_Read & " WHERE "
            File_Read = File_Read & " 賃貸契約№ = " & READ_NYK(1) & " AND "
            File_Read = File_Read & " 更新回数 = " & READ_NYK(2)

            If MltIO.DbIndxMltKouFuc(DB_KBN, File_Read) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ヘッダー情報)")
                Exit Function
            End If

        Loop
        ' Any earlier Exit Function skips this close and the True result.
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")			'「データベースＣＬＯＳＥエラーです。」
            Exit Function
        End If

        File_ALL_DL_Proc = True

    End Function

    '-----------------------------------------------
    'TITLE　： 入金処理個別取消処理  
    'DATE　 ： 2013/02/25
    '-----------------------------------------------
    Private Function File_Kob_DL_Proc()
        ' Cancels postings from the date Sei_YMD onward for the contract in read_T_Hed and its
        ' processing month. It deletes later income rows once, then lowers each schedule row's
        ' amount by the per-item difference in Rec_Upd_Sagaku and sets the payment and settlement
        ' dates to Rec_Upd_YMD. Returns an Object holding True on full success, False otherwise.
        Dim File_Read As String
        Dim KYK_Sele As String
        Dim KYK_r_max As Integer
        Dim KYK_max As Integer
        Dim KNR_max As Integer
        Dim KNR_i As Integer
        Dim KYK_ij As Integer
        Dim KYK_i As Integer
        Dim UriKbn_Code As String
        Dim SyoriNengetu As String
        Dim KYK_Code As String
        Dim KNR_Code As String
        Dim KanriMs_Sele As String
        Dim read_KNR() As String
        Dim YYY_No As Double
        Dim READ_NYK() As String
        Dim KNR_No As Double
        Dim DataSyoriTuki As String
        Dim MoveWk As String
        Dim SeisanKin As Double

        File_Kob_DL_Proc = False

        '-----------------------------------------------
        '初期処理
        '-----------------------------------------------
        File_Read = ""
        KYK_Sele = ""
        KanriMs_Sele = ""
        KYK_r_max = 0
        ReDim read_KNR(9)
        YYY_No = 0
        KNR_No = 0
        KYK_Code = ""
        KNR_Code = ""
        DataSyoriTuki = ""
        KYK_max = 0
        KNR_max = 0
        KNR_i = 0
        KYK_ij = 0
        KYK_i = 0
        MoveWk = ""
        UriKbn_Code = ""
        SyoriNengetu = ""
        SeisanKin = 0

        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")			'「データベースＯＰＥＮエラーです。」
            Exit Function
        End If

        ' Same month derivation and schedule query as in the other two functions.
        DataSyoriTuki = Mid(read_T_Hed(13), 1, 6)

        KYK_Sele = "SELECT * FROM 入金予定情報 WHERE "
        KYK_Sele = KYK_Sele & " 賃貸契約№ = " & read_T_Hed(0) & " AND "			'賃貸契約№
        KYK_Sele = KYK_Sele & " 更新回数 = " & read_T_Hed(1) & " AND "
        KYK_Sele = KYK_Sele & " データ区分 = 9 AND "
        KYK_Sele = KYK_Sele & " 処理月 = " & DataSyoriTuki & " "		'処理対象月
        KYK_Sele = KYK_Sele & " ORDER BY 入金処理表示順番"

        '対象データより設定条件に一致するデータＡＤＤ
        READ_NYK = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, KYK_Sele, "入金予定情報")
        KYK_r_max = READ_NYK.Length - 1

        If READ_NYK(KYK_r_max) = "EOF" Or READ_NYK(KYK_r_max) = "ERR" Then Exit Function

        KNR_No = 0							'家賃収入情報削除フラグ初期化
        YYY_No = CDbl(SysCon_r(21))			'システムコントロール情報から家賃収入№取得
        KYK_ij = 1
        KYK_i = 1
        ' Unlike the full cancel, the header receives the settlement amount currently shown in the
        ' difference label rather than 0.
        SeisanKin = CDbl(Labe_Sasihiki.Text)									'精算金（支払＋・徴収－）

        Do Until READ_NYK(KYK_r_max) = "EOF" Or READ_NYK(KYK_r_max) = "ERR"
            READ_NYK = MltRead.DbIndxMltReadFuc(DB_KBN)			'次レコードリード

            If READ_NYK(KYK_r_max) = "EOF" Or READ_NYK(KYK_r_max) = "ERR" Then Exit Do			'次レコードがない時はブレイク処理へ

            ' One-shot flag, so the dated delete runs once, on the first fetched record.
            If KNR_No = 0 Then
                KNR_No = 1
                '家賃収入情報該当データ削除

                File_Read = ""
                File_Read = "DELETE FROM 家賃収入情報 WHERE "
                ' 入金日 is compared as text, which orders correctly for fixed 8-digit dates: with
                ' Sei_YMD '20130301', rows dated 20130301 and 20130315 are deleted and a row dated
                ' 20130220 is kept.
                File_Read = File_Read & "入金日 >= " & "'" & Sei_YMD & "' AND "
                File_Read = File_Read & "賃貸契約№ = " & read_T_Hed(0) & " AND "
                File_Read = File_Read & "更新回数 = " & read_T_Hed(1) & " AND "
                File_Read = File_Read & "処理月 = " & READ_NYK(3) & " "

                If MltIO.DbIndxMltKouFuc(DB_KBN, File_Read) = False Then
                    OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
                    Exit Function
                End If
            End If

            '入金予定情報UP
            File_Read = ""
            File_Read = File_Read & "UPDATE 入金予定情報 SET "
            ' The schedule's payment date is replaced with Rec_Upd_YMD rather than cleared.
            File_Read = File_Read & " 入金日 = " & "'" & Rec_Upd_YMD & "',"							'入金日
            ' The amount to take back is looked up in Rec_Upd_Sagaku by the row's item code (field
            ' 4, converted through CDbl then CInt), e.g. 50000 recorded minus 20000 for code 11
            ' leaves 30000; an entry is therefore needed for every item code in the schedule.
            File_Read = File_Read & " 入金金額 = " & CDbl(READ_NYK(18)) - CDbl(Rec_Upd_Sagaku(CInt(CDbl(READ_NYK(4)))))				'入金金額

            '入金完了区分（入金金額>=税抜き金額ならば完了とする）
            If CDbl(READ_NYK(18)) - CDbl(Rec_Upd_Sagaku(CInt(CDbl(READ_NYK(4))))) >= CDbl(READ_NYK(22)) Then
                ' The flag is only ever set to 9 here: with 30000 left against a field 22 value of
                ' 40000 nothing is written, so a row already marked 9 stays 9.
                File_Read = File_Read & ", 入金完了区分 = 9"
            End If

            'ＵＰＤ日付ＵＰＤ時間
            File_Read = File_Read & " ,ＵＰＤ日付 = " & "'" & UP_YMD & "',"
            File_Read = File_Read & " ＵＰＤ時間 = " & "'" & UP_TIME & "'"
            File_Read = File_Read & " WHERE "
            File_Read = File_Read & " 入金予定№ = " & READ_NYK(0)
            If MltIO.DbIndxMltKouFuc(DB_KBN, File_Read) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                Exit Function
            End If

            '精算日・精算金(賃貸契約ヘッダー情報)
            File_Read = ""
            File_Read = File_Read & "UPDATE 賃貸契約ヘッダー情報 SET "
            ' The settlement date follows the same date as the schedule rows.
            File_Read = File_Read & " 精算日 = " & "'" & Rec_Upd_YMD & "',"		'精算日
            File_Read = File_Read & " 精算金 = " & SeisanKin & ","				'精算金（入金処理画面でセットされたもの）
            'ＵＰＤ日付ＵＰＤ時間
            File_Read = File_Read & " ＵＰＤ日付 = " & "'" & UP_YMD & "',"
            File_Read = File_Read & " ＵＰＤ時間 = " & "'" & UP_TIME & "'"

            File_Read = File_Read & " WHERE "
            File_Read = File_Read & " 賃貸契約№ = " & READ_NYK(1) & " AND "
            File_Read = File_Read & " 更新回数 = " & READ_NYK(2)

            If MltIO.DbIndxMltKouFuc(DB_KBN, File_Read) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ヘッダー情報)")
                Exit Function
            End If
        Loop
        ' Reached only when every statement in the loop succeeded; the close result decides True
        ' or False.
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")			'「データベースＣＬＯＳＥエラーです。」
            Exit Function
        End If

        File_Kob_DL_Proc = True

    End Function

End Class
