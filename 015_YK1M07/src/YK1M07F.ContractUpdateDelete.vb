Partial Public Class YK1M07F
    Inherits System.Windows.Forms.Form

    '#################################################################################
    '　機能：契約更新Ｆ
    '　説明：
    '　備考：コントロールに関して
    '　　　：テキストボックスＮａｍｅは３文字のグループをアンダースコアで区切る
    '　　　：（Text_**_***）その後ろに説明（管理名称）
    '#################################################################################

#Region "　共通変数"

#End Region

#Region "　共通賃貸変数"

#End Region

#Region "更新処理"
    '***************************************************************************************
    '**　機能：ファイル更新（ＵＰＤ）
    '**　引数：なし
    '**　戻値：成功／失敗  True,Fales
    '**　備考：
    '***************************************************************************************
    Private Function File_UPD_UP_Proc()
        ' Saves an edited renewal in a fixed order: the contract header, its amount details, the
        ' rebuilt payment schedule, the property vacancy date, the contractor address when it
        ' applies, and finally the next schedule number. Each failure shows a SYS999 message, sets
        ' this flag and jumps to File_UPD_UP_exit, so every later step is skipped, including the
        ' close. The function has no As clause, so its True or False comes back to the caller as
        ' Object.
        Dim blnExitFlg As Boolean    ' 終了処理フラグ flag=True 終了 =False 継続
        Dim F_Dates As DateTime
        Dim T_Dates As DateTime
        Dim ZeiKeisanFlg As String
        Dim ins_kin_sum As Double       '消費税額計
        Dim w_zeigaku4 As Double        '消費税額(小数点)
        Dim ins_kin As String           '次回契約金額
        Dim w_tesuu_ryou As Integer     ' 税抜金額
        Dim w_zeigaku As Double         ' 消費税額
        Dim wkesu As String
        Dim Read_data() As String

        Dim WHERE_CLAUSE As String = ""                                 'SQL分のWHERE句用
        Dim Mae_Year_Month As String = ""
        Dim Max_kikan_TO As String = ""
        Dim Kin_Count As Integer = 0    '契約金額件数用
        ' Ten slots, one per amount box, Text_Kin01 to Text_kin10. Slot i is read together with
        ' KIN_NM(i), KIN_NM_CD(i) and the DT2_ arrays, so the boxes and the item lists must stay
        ' in the same order.
        Dim ATO_Keiyaku_Kin(9) As String                 '状態確認要変数
        Dim wkmax As Double = 0
        Dim UPD_DB_CD_CLAUSE As String = ""
        Dim RdSQLstr As String = ""
        Dim w_nen_f As String = ""      ' 契約期間FROM
        Dim w_tuki_f As String = ""     ' 契約期間FROM
        Dim w_nen_T As String = ""      ' 契約期間TO
        Dim w_tuki_T As String = ""     ' 契約期間TO
        Dim wkmin As Double = 0
        ' Counts schedule periods. It is capped at 2, so only the first period (1) can be told
        ' apart from all later ones (2).
        Dim RdCount As Double = 0       'レコード読込カウント
        Dim w_syori_tuki As String = "" ' 処理対象月
        Dim w_iti_nitizi As String = "" ' 処理月
        Dim Ato_Year_Month As String = ""

        'ローカル変数の初期化
        blnExitFlg = False

        'ＤＢＯＰＥＮ
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
            'メッセージクラス呼出
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            ' With the flag set, the whole update block is skipped and the Else branch at the end
            ' returns False.
            blnExitFlg = True
        End If
        'ＤＢＯＰＥＮエラーでないとき、処理を行う
        If blnExitFlg = False Then
            '■■■更新順■■■

            '①「賃貸契約ヘッダー情報」　⇒　WHERE賃貸契約№ 　UPDATE処理
            'SQL文組立
            WHERE_CLAUSE = ""
            ' The header row is found by contract number plus renewal count (賃貸契約№ and 更新回数).
            ' Numeric box values go through SqlNumber, while the two period dates and the stamp
            ' values are quoted text.
            WHERE_CLAUSE = WHERE_CLAUSE & "UPDATE 賃貸契約ヘッダー情報 SET "             '更新テーブル 

            WHERE_CLAUSE = WHERE_CLAUSE & " 使用区分 = " & SqlNumber(Text_SiyouKbn.Text) & ", "             '使用区分
            WHERE_CLAUSE = WHERE_CLAUSE & " 消費税区分 = " & SqlNumber(Text_ZeiKbn.Text) & ", "             '消費税区分
            WHERE_CLAUSE = WHERE_CLAUSE & " 入金区分 = " & SqlNumber(Text_NyuKbn.Text) & ", "             '入金区分
            WHERE_CLAUSE = WHERE_CLAUSE & " 契約期間FROM = '" & F_Kik_YYYYMMDD & "', "             '契約期間FROM
            WHERE_CLAUSE = WHERE_CLAUSE & " 契約期間TO = '" & T_Kik_YYYYMMDD & "', "             '契約期間TO
            WHERE_CLAUSE = WHERE_CLAUSE & " 入金口座番号 = " & SqlNumber(Text_NyuKouza.Text) & ", "             '入金口座番号
            WHERE_CLAUSE = WHERE_CLAUSE & " 入金サイクル = " & SqlNumber(Text_NyuSaikuru.Text) & ", "      '入金サイクル
            ' UP_YMD, UP_TIME, F_Kik_YYYYMMDD and T_Kik_YYYYMMDD are not declared in this method.
            ' They must be set before it is called, and the same stamp is written again on every
            ' inserted schedule row.
            WHERE_CLAUSE = WHERE_CLAUSE & " ＵＰＤ日付 = '" & UP_YMD & "', "                   'ＵＰＤ日付
            WHERE_CLAUSE = WHERE_CLAUSE & " ＵＰＤ時間 = '" & UP_TIME & "' "                   'ＵＰＤ時間
            WHERE_CLAUSE = WHERE_CLAUSE & " WHERE "
            WHERE_CLAUSE = WHERE_CLAUSE & " 賃貸契約№ = " & SqlNumber(Text_TinKeiNo.Text) & " AND "       '賃貸契約№
            ' The same two key values, 賃貸契約№ and 更新回数, also select the detail rows, the deleted
            ' schedule rows and the new schedule rows below.
            WHERE_CLAUSE = WHERE_CLAUSE & " 更新回数 = " & SqlNumber(Text_KaiSu.Text) & " "               '更新回数

            'ＤＢ更新処理
            If MltIO.DbIndxMltKouFuc(DB_KBN, WHERE_CLAUSE) = False Then

                'メッセージクラス呼出
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ヘッダー情報)")

                blnExitFlg = True
                ' The jump leaves the database open, because the close call is only reached after
                ' the last update.
                GoTo File_UPD_UP_exit
            End If

            '②「賃貸契約ディテール情報」UPDATE処理
            '契約金額

            ATO_Keiyaku_Kin(0) = CStr(0)                 '状態確認要変数
            ATO_Keiyaku_Kin(1) = CStr(0)                 '状態確認要変数
            ATO_Keiyaku_Kin(2) = CStr(0)                 '状態確認要変数
            ATO_Keiyaku_Kin(3) = CStr(0)                 '状態確認要変数
            ATO_Keiyaku_Kin(4) = CStr(0)                 '状態確認要変数
            ATO_Keiyaku_Kin(5) = CStr(0)                 '状態確認要変数
            ATO_Keiyaku_Kin(6) = CStr(0)                 '状態確認要変数
            ATO_Keiyaku_Kin(7) = CStr(0)                 '状態確認要変数
            ATO_Keiyaku_Kin(8) = CStr(0)                 '状態確認要変数
            ATO_Keiyaku_Kin(9) = CStr(0)                 '状態確認要変数

            ' An empty box keeps the "0" seeded above. Otherwise CDbl then CStr turns the text
            ' into a plain number, for example "0500" becomes "500". The result is placed unquoted
            ' in SQL and reused as the schedule amount. Text that is not numeric makes CDbl throw.
            If Text_Kin01.Text <> "" Then
                ATO_Keiyaku_Kin(0) = CStr(CDbl(Text_Kin01.Text))
            End If
            If Text_Kin02.Text <> "" Then
                ATO_Keiyaku_Kin(1) = CStr(CDbl(Text_Kin02.Text))
            End If
            If Text_Kin03.Text <> "" Then
                ATO_Keiyaku_Kin(2) = CStr(CDbl(Text_Kin03.Text))
            End If
            If Text_Kin04.Text <> "" Then
                ATO_Keiyaku_Kin(3) = CStr(CDbl(Text_Kin04.Text))
            End If
            If Text_Kin05.Text <> "" Then
                ATO_Keiyaku_Kin(4) = CStr(CDbl(Text_Kin05.Text))
            End If
            If Text_Kin06.Text <> "" Then
                ATO_Keiyaku_Kin(5) = CStr(CDbl(Text_Kin06.Text))
            End If
            If Text_Kin07.Text <> "" Then
                ATO_Keiyaku_Kin(6) = CStr(CDbl(Text_Kin07.Text))
            End If
            If Text_Kin08.Text <> "" Then
                ATO_Keiyaku_Kin(7) = CStr(CDbl(Text_Kin08.Text))
            End If
            If Text_Kin09.Text <> "" Then
                ATO_Keiyaku_Kin(8) = CStr(CDbl(Text_Kin09.Text))
            End If
            If Text_kin10.Text <> "" Then
                ATO_Keiyaku_Kin(9) = CStr(CDbl(Text_kin10.Text))
            End If

            '件数分更新する
            Kin_Count = 0
            ' KIN_NM ends with an empty string, so one UPDATE is issued per listed item. The same
            ' index selects both the amount and the item code.
            Do While KIN_NM(Kin_Count) <> ""
                'SQL文組立
                WHERE_CLAUSE = ""
                WHERE_CLAUSE = WHERE_CLAUSE & "UPDATE 賃貸契約ディテール情報 SET "
                ' The amount goes into the SQL as it is, without SqlNumber, because it was already
                ' normalised to a number string above.
                WHERE_CLAUSE = WHERE_CLAUSE & " 契約金額 = " & ATO_Keiyaku_Kin(Kin_Count) & " "
                WHERE_CLAUSE = WHERE_CLAUSE & " WHERE "
                WHERE_CLAUSE = WHERE_CLAUSE & " 賃貸契約№ = " & SqlNumber(Text_TinKeiNo.Text) & " AND "       '賃貸契約№
                WHERE_CLAUSE = WHERE_CLAUSE & " 更新回数 = " & SqlNumber(Text_KaiSu.Text) & " AND "           '更新回数
                WHERE_CLAUSE = WHERE_CLAUSE & " 管理項目コード = " & KIN_NM_CD(Kin_Count)            '管理項目コード

                'ＤＢ更新処理
                If MltIO.DbIndxMltKouFuc(DB_KBN, WHERE_CLAUSE) = False Then
                    'メッセージクラス呼出
                    OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ディテール情報)")

                    blnExitFlg = True
                    GoTo File_UPD_UP_exit
                End If
                ' The loop ends with Kin_Count equal to the item count. The next section resets it
                ' before reusing it.
                Kin_Count += 1
            Loop
            '③「入金予定情報」　⇒　UPDATE処理（新規作成）

            Select Case (Text_NyuKbn.Text)
                    '     入金区分が　１：先払いの場合
                Case 1
                    ' Prepayment (入金区分 1): the year and month are cut from the yyyyMMdd strings,
                    ' and both ends are moved back one month. For example, FROM month 04 and TO
                    ' month 03 become 03 and 02. Later each row's 処理月 is set one month after its
                    ' 入金予定年月.
                    w_nen_f = Mid(F_Kik_YYYYMMDD, 1, 4)
                    w_tuki_f = Mid(F_Kik_YYYYMMDD, 5, 2)
                    w_nen_T = Mid(T_Kik_YYYYMMDD, 1, 4)
                    w_tuki_T = Mid(T_Kik_YYYYMMDD, 5, 2)

                    F_Dates = New DateTime(CInt(w_nen_f), CInt(w_tuki_f), CInt(1))
                    F_Dates = F_Dates.AddMonths(-1)

                    T_Dates = New DateTime(CInt(w_nen_T), CInt(w_tuki_T), CInt(1))
                    T_Dates = T_Dates.AddMonths(-1)


                ' Postpayment (入金区分 2) keeps both ends on the first day of their own months, so
                ' 処理月 equals 入金予定年月. The day part of either date is never used.
                Case 2
                    '     入金区分が　２：後払いの場合
                    w_nen_f = Mid(F_Kik_YYYYMMDD, 1, 4)
                    w_tuki_f = Mid(F_Kik_YYYYMMDD, 5, 2)
                    w_nen_T = Mid(T_Kik_YYYYMMDD, 1, 4)
                    w_tuki_T = Mid(T_Kik_YYYYMMDD, 5, 2)

                    F_Dates = New DateTime(CInt(w_nen_f), CInt(w_tuki_f), CInt(1))

                    T_Dates = New DateTime(CInt(w_nen_T), CInt(w_tuki_T), CInt(1))

            End Select

            RdCount = 0                                           'レコード読込カウント
            ' wkmin is the next schedule number to hand out. It starts from element 20 of
            ' SysCon_r, rises by one only after an INSERT succeeds, and is written back to
            ' システムコントロール情報 at the end.
            wkmin = CDbl(SysCon_r(20))                            '入金予定№

            ' This finds the latest schedule month that already has a payment date (入金日 not all
            ' zeros). New rows are only inserted for months after it, so periods already paid are
            ' not scheduled twice.
            Mae_Year_Month = "SELECT MAX(入金予定年月) FROM 入金予定情報 WHERE "           '最も現在日に近い月を取得
            Mae_Year_Month = Mae_Year_Month & "賃貸契約№ = " & SqlNumber(Text_TinKeiNo.Text) & " AND "       '賃貸契約№
            Mae_Year_Month = Mae_Year_Month & "更新回数 = " & SqlNumber(Text_KaiSu.Text) & " AND "           '更新回数
            Mae_Year_Month = Mae_Year_Month & "入金日 <> '00000000'"

            Read_data = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Mae_Year_Month, "入金予定情報", "")
            ' The last element of the returned array is checked for the EOF or ERR markers.
            ' Kin_Count is only borrowed as that index here.
            Kin_Count = Read_data.Length - 1

            If Read_data(Kin_Count) <> "EOF" And Read_data(Kin_Count) <> "ERR" Then
                Ato_Year_Month = Read_data(0)
            Else
                ' With no paid month found, or when the read fails, all zeros is used. Every
                ' yyyyMM month string compares greater than it, so no month is excluded for being
                ' paid.
                Ato_Year_Month = "00000000"
            End If
            '┌消費税対応
            WHERE_CLAUSE = ""                                     'SQLの条件用
            ' Only unpaid rows (入金日 = '00000000') of this contract and renewal, from 会計開始年月
            ' (Ohner_Kaikei_ST) onward, are removed. Paid rows and rows before that month stay.
            WHERE_CLAUSE = "DELETE FROM 入金予定情報 WHERE "
            WHERE_CLAUSE = WHERE_CLAUSE & "賃貸契約№ = " & SqlNumber(Text_TinKeiNo.Text) & " AND "          '賃貸契約№
            WHERE_CLAUSE = WHERE_CLAUSE & "更新回数 = " & SqlNumber(Text_KaiSu.Text) & " AND "              '更新回数
            WHERE_CLAUSE = WHERE_CLAUSE & "入金日 = '00000000' AND "                            '入金日
            WHERE_CLAUSE = WHERE_CLAUSE & "入金予定年月 >= " & Ohner_Kaikei_ST & " "

            If MltIO.DbIndxMltKouFuc(DB_KBN, WHERE_CLAUSE) = False Then
                'メッセージクラス呼出
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                blnExitFlg = True
                GoTo File_UPD_UP_exit
            End If

            ' Steps from the start month to the end month, both included, in jumps of the payment
            ' cycle. If FROM is later than TO, no rows are produced.
            Do Until F_Dates > T_Dates
                Kin_Count = 0
                RdCount = RdCount + 1
                ' The first pass sets RdCount to 1. After that it stays at 2, so only the first
                ' period uses the first-period rules for amounts and data type.
                If RdCount = 3 Then
                    RdCount = 2
                End If

                ' yyyyMM of the period, compared as text with Ohner_Kaikei_ST and Ato_Year_Month,
                ' and inserted unquoted as 入金予定年月.
                w_syori_tuki = Mid(Format(F_Dates, "yyyyMMdd"), 1, 6)          '処理対象月

                If CDbl(Text_NyuKbn.Text) = 1 Then
                    w_iti_nitizi = Mid(Format(F_Dates.AddMonths(1), "yyyyMMdd"), 1, 6)          '処理月設定（翌月設定）
                Else
                    w_iti_nitizi = Mid(Format(F_Dates, "yyyyMMdd"), 1, 6)          '処理対象月
                End If

                ' Tax is summed per period. A code 19 item later in the list receives the total of
                ' the items before it in this period.
                ins_kin_sum = 0
                Do While KIN_NM(Kin_Count) <> ""
                    ins_kin = ATO_Keiyaku_Kin(Kin_Count)

                    ' ZeiKeisanFlg "ON" allows the row to be inserted. Items switched off by their
                    ' "0" flag get amount 0 and no row at all.
                    ZeiKeisanFlg = "ON"
                    ' In the first period, a first contract (更新回数 "00") is checked with
                    ' DT2_ADD_KBN and a renewal with DT2_KOU_KBN. Every later period is checked
                    ' with DT2_TUJ_KBN.
                    If RdCount = 1 Then
                        If Text_KaiSu.Text = "00" Then
                            If DT2_ADD_KBN(Kin_Count) = "0" Then
                                ins_kin = "0"
                                ZeiKeisanFlg = ""
                            End If
                        Else
                            If DT2_KOU_KBN(Kin_Count) = "0" Then
                                ins_kin = "0"
                                ZeiKeisanFlg = ""
                            End If
                        End If
                    Else
                        If DT2_TUJ_KBN(Kin_Count) = "0" Then
                            ins_kin = "0"
                            ZeiKeisanFlg = ""
                        End If
                    End If

                    ' Every item other than code 19 is split into net amount and tax. Code 19
                    ' instead takes the tax summed so far in this period as its own amount.
                    If KIN_NM_CD(Kin_Count) <> "19" Then
                        '★消費税額計算処理
                        '［消費税額］    ・非課税の管理項目の場合は、０を設定
                        '                  ・課税（内税）の場合
                        '                      ・「管理項目コード」が６，７，１７の場合（特別処理）
                        '                        消費税額（内税）＝契約金額（０．０）
                        '                  ・「管理項目コード」が６，７，１７以外の場合
                        '                     消費税額（内税）算出＝FIX（契約金額÷（１＋消費税率システムコントロールMAX）×消費税率システムコントロールMAX）
                        '                  ・課税（外税）の場合
                        '                     消費税額（外税）算出＝（契約金額×消費税率システムコントロールMAX＋消費税率システムコントロールROUND÷１０）

                        If Text_ZeiKbn.Text = "0" Or KIN_NM_CD(Kin_Count) = "6" Or _
                                KIN_NM_CD(Kin_Count) = "7" Or KIN_NM_CD(Kin_Count) = "17" Then                    '非課税の管理項目の場合
                            ' Tax-free contract (消費税区分 "0") or items 6, 7 and 17: the whole amount
                            ' counts as net and the tax is 0. CInt rounds away any fraction.
                            w_tesuu_ryou = CInt(CDbl(ins_kin))
                            w_zeigaku = 0
                        ElseIf Text_ZeiKbn.Text = "1" Then            '課税（内税）の場合
                            ' Tax-included case. If element 22 held 0.1 and element 23 held 5,
                            ' then 11000 / 110 × 10 + 0.5 = 1000.5. Fix drops the fraction to
                            ' 1000, which leaves a net amount of 10000. The scheduled amount stays
                            ' 11000.
                            w_zeigaku4 = ins_kin / ((CDbl(SysCon_r(22)) + 1) * 100) * (CDbl(SysCon_r(22)) * 100) + CDbl(SysCon_r(23)) / 10
                            w_zeigaku = Fix(w_zeigaku4)
                            w_tesuu_ryou = ins_kin - w_zeigaku
                        Else                     '課税（外税）の場合
                            ' Tax-added case, with the same sample values: 10000 × 0.1 + 0.5 =
                            ' 1000.5. Fix gives 1000, the net amount is 10000, and ins_kin becomes
                            ' 11000, the net plus the tax.
                            w_zeigaku4 = (ins_kin * CDbl(SysCon_r(22))) + (CDbl(SysCon_r(23)) / 10)
                            w_zeigaku = Fix(w_zeigaku4)
                            w_tesuu_ryou = CInt(CDbl(ins_kin))
                            ins_kin = w_tesuu_ryou + w_zeigaku
                        End If

                        ' Only this tax is added, never the net amount, so the code 19 row carries
                        ' the period's tax total.
                        ins_kin_sum = ins_kin_sum + w_zeigaku
                    Else
                        ' For example, two taxed items with tax 1000 and 500 earlier in the list
                        ' give the code 19 row amount 1500, net 1500 and tax 0.
                        w_tesuu_ryou = ins_kin_sum
                        w_zeigaku = 0
                        ins_kin = CStr(CInt(ins_kin_sum))
                    End If

                    ' Months before 会計開始年月 are still stepped through, and they still add to the
                    ' tax sum, but no row is built for them.
                    If w_syori_tuki >= Ohner_Kaikei_ST Then         '会計開始年月以降の場合

                        '【消費税対応】
                        'SQL文組立
                        WHERE_CLAUSE = ""
                        WHERE_CLAUSE = "INSERT INTO 入金予定情報( "
                        WHERE_CLAUSE = WHERE_CLAUSE & "入金予定№,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "賃貸契約№,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "更新回数,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "処理月,"                    '処理対象月
                        WHERE_CLAUSE = WHERE_CLAUSE & "管理項目コード,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "契約者№,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "物件コード,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "物件区分,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "貸付区分,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "契約№,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "管理項目名,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "入金予定金額,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "入金処理表示順番,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "入金予定年月,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "入金日,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "入金口座,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "データ区分,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "預かり金,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "入金金額,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "入金完了区分,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "ＵＰＤ日付,"
                        WHERE_CLAUSE = WHERE_CLAUSE & "ＵＰＤ時間, "
                        WHERE_CLAUSE = WHERE_CLAUSE & "税抜き金額, "
                        WHERE_CLAUSE = WHERE_CLAUSE & "消費税金額, "
                        WHERE_CLAUSE = WHERE_CLAUSE & "消費税区分) "
                        WHERE_CLAUSE = WHERE_CLAUSE & "VALUES("
                        ' wkmin is written with CStr. It only increases after a successful insert,
                        ' so numbers are not used up by rows that are skipped.
                        WHERE_CLAUSE = WHERE_CLAUSE & CStr(wkmin) & ","
                        WHERE_CLAUSE = WHERE_CLAUSE & SqlNumber(Text_TinKeiNo.Text) & ","
                        WHERE_CLAUSE = WHERE_CLAUSE & SqlNumber(Text_KaiSu.Text) & ","
                        ' 処理月 is one month after 入金予定年月 for prepayment, and the same month
                        ' otherwise (see the branch above).
                        WHERE_CLAUSE = WHERE_CLAUSE & w_iti_nitizi & ","                            '処理月
                        WHERE_CLAUSE = WHERE_CLAUSE & KIN_NM_CD(Kin_Count) & ","                    '管理項目コード
                        WHERE_CLAUSE = WHERE_CLAUSE & SqlNumber(Text_KeiYakuShyaNo.Text) & ","                 '契約者№
                        WHERE_CLAUSE = WHERE_CLAUSE & SqlNumber(Text_BuKenCD.Text) & ","                       '物件コード
                        WHERE_CLAUSE = WHERE_CLAUSE & SqlNumber(Text_BukenKbn.Text) & ","                      '物件区分
                        WHERE_CLAUSE = WHERE_CLAUSE & SqlNumber(Text_KashiKbn.Text) & ","                      '貸付区分
                        WHERE_CLAUSE = WHERE_CLAUSE & SqlNumber(Text_KeiYakuNo.Text) & ","                     '契約№
                        WHERE_CLAUSE = WHERE_CLAUSE & "'" & Replace(KIN_NM(Kin_Count), "'", "''") & "',"      '管理項目名
                        ' For tax-added contracts this is net plus tax. For code 19 it is the
                        ' summed tax.
                        WHERE_CLAUSE = WHERE_CLAUSE & ins_kin & ","                                 '入金予定金額
                        WHERE_CLAUSE = WHERE_CLAUSE & DT2_DSP_NYK(Kin_Count) & ","                  '入金処理表示順番
                        WHERE_CLAUSE = WHERE_CLAUSE & w_syori_tuki & ","                            '入金予定年月
                        WHERE_CLAUSE = WHERE_CLAUSE & "'00000000',"                                 '入金日

                        WHERE_CLAUSE = WHERE_CLAUSE & SqlNumber(Text_NyuKouza.Text) & ","                      '入金口座
                        ' データ区分 is 1 for the first period of a first contract, 3 for the first
                        ' period of a renewal, and 2 for every later period.
                        If RdCount = 1 Then
                            If Text_KaiSu.Text = "00" Then
                                WHERE_CLAUSE = WHERE_CLAUSE & "1,"                             '・契約№=00の場合、１
                            Else
                                WHERE_CLAUSE = WHERE_CLAUSE & "3,"                             'データ区分　・契約№≠00の場合、３
                            End If
                        Else
                            WHERE_CLAUSE = WHERE_CLAUSE & "2,"                           'データ区分　・２回目以降、２
                        End If
                        WHERE_CLAUSE = WHERE_CLAUSE & "0,"                                          '預かり金
                        WHERE_CLAUSE = WHERE_CLAUSE & "0,"                                          '入金金額
                        WHERE_CLAUSE = WHERE_CLAUSE & "0,"                                          '入金完了区分
                        WHERE_CLAUSE = WHERE_CLAUSE & "'" & UP_YMD & "',"                           'ＵＰＤ日付
                        WHERE_CLAUSE = WHERE_CLAUSE & "'" & UP_TIME & "',"                          'ＵＰＤ時間
                        WHERE_CLAUSE = WHERE_CLAUSE & Format(w_tesuu_ryou, "#0") & ","             '税抜き金額【消費税対応】
                        WHERE_CLAUSE = WHERE_CLAUSE & Format(CInt(w_zeigaku), "#0") & ","          '消費税金額【消費税対応】
                        WHERE_CLAUSE = WHERE_CLAUSE & SqlNumber(Text_ZeiKbn.Text) & ")"                        '消費税区分【消費税対応】

                        ' The row is built in every case but only executed for months after the
                        ' latest paid month, and only for items not switched off. This keeps paid
                        ' periods and zero items out of the schedule.
                        If w_syori_tuki > Ato_Year_Month _
                            AndAlso ZeiKeisanFlg = "ON" Then                     'ゼロMONTHSがあるため
                            'ＤＢ更新処理
                            If MltIO.DbIndxMltKouFuc(DB_KBN, WHERE_CLAUSE) = False Then
                                'メッセージクラス呼出
                                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                                blnExitFlg = True
                                GoTo File_UPD_UP_exit
                            End If
                            ' wkmin always points one past the last number used, ready to be saved
                            ' to システムコントロール情報.
                            wkmin = wkmin + 1
                        End If

                    End If
                    Kin_Count = Kin_Count + 1
                Loop

                ' The cycle box text is converted to a month count. With 1 the loop runs monthly,
                ' and with 3 the rows fall every third month from the start.
                F_Dates = F_Dates.AddMonths(Text_NyuSaikuru.Text)      '更新用年月設定（入金サイクル分）
            Loop
            '③「物件デｨテール１情報」　⇒　WHERE契約物件№ 　UPDATE処理
            '契約期間終了日が物件⇒空室年月日へ

            'SQL文組立
            Max_kikan_TO = "SELECT MAX(契約期間TO), MAX(解約日) FROM 賃貸契約ヘッダー情報 "
            ' Takes the latest period end and the latest cancellation date over all headers of
            ' this property and contract number. The row just updated is included.
            Max_kikan_TO = Max_kikan_TO & " WHERE 物件コード = " & SqlNumber(Text_BuKenCD.Text) & " AND "               '物件コード
            Max_kikan_TO = Max_kikan_TO & " 契約№ = " & SqlNumber(Text_KeiYakuNo.Text)                              '契約№

            Read_data = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Max_kikan_TO, "賃貸契約ヘッダー情報", "")
            Kin_Count = Read_data.Length - 1

            ' The later of the two dates is chosen by comparing the yyyyMMdd strings as text. If
            ' the read fails or returns nothing, the end date entered on this screen is used
            ' instead.
            wkesu = ""

            '▽読み込みデータが解約日と契約期間TOのMAX
            '読み込みデータに　<EOF> <ERR>が無い場合
            If Read_data(Kin_Count) <> "EOF" And Read_data(Kin_Count) <> "ERR" Then
                '契約期間TOが解約日より後の時
                If Read_data(0) > Read_data(1) Then
                    '契約期間TOを代入
                    wkesu = Read_data(0)
                Else
                    '解約日を代入
                    wkesu = Read_data(1)
                End If
            Else
                '契約期間TOを代入
                wkesu = T_Kik_YYYYMMDD
            End If
            '何も入っていないとき
            If wkesu = "" Then
                ' When both maxima are empty, the vacancy date is stored as all zeros.
                wkesu = "00000000"
            End If

            'SQL文組立
            WHERE_CLAUSE = ""
            ' The vacancy date is written to the property detail row matched by property code,
            ' loan type (貸付区分) and contract number.
            WHERE_CLAUSE = WHERE_CLAUSE & "UPDATE 物件デｨテール１情報 SET "                '更新テーブル
            WHERE_CLAUSE = WHERE_CLAUSE & " 空室年月日 = '" & wkesu & "' "                  '空室年月日
            WHERE_CLAUSE = WHERE_CLAUSE & " WHERE "
            WHERE_CLAUSE = WHERE_CLAUSE & " 物件コード = " & SqlNumber(Text_BuKenCD.Text) & " AND "        '物件コード
            WHERE_CLAUSE = WHERE_CLAUSE & " 貸付区分 = " & SqlNumber(Text_KashiKbn.Text) & " AND "             '貸付区分
            WHERE_CLAUSE = WHERE_CLAUSE & " 契約№ = " & SqlNumber(Text_KeiYakuNo.Text)                     '契約№

            'ＤＢ更新処理
            If MltIO.DbIndxMltKouFuc(DB_KBN, WHERE_CLAUSE) = False Then
                'メッセージクラス呼出
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(物件デｨテール１情報)")
                blnExitFlg = True
                GoTo File_UPD_UP_exit
            End If

            '■■■更新順■■■
            If Text_SiyouKbn.Text = "1" And Keiyaku_Jyusyo1 = "" And Keiyaku_Jyusyo2 = "" Then

                ' Only for 使用区分 "1" with both contract address fields empty: the contractor's
                ' postal code and addresses are filled from the property's values. Single quotes
                ' are doubled so the text stays inside the SQL literals.
                WHERE_CLAUSE = ""
                WHERE_CLAUSE = WHERE_CLAUSE & "UPDATE 契約者情報 SET "                     '更新テーブル

                WHERE_CLAUSE = WHERE_CLAUSE & " 郵便番号 = '" & Replace(Buken_YubinNO, "'", "''") & "',"   '郵便番号
                WHERE_CLAUSE = WHERE_CLAUSE & " 住所１ = '" & Replace(Buken_Jyusyo1, "'", "''") & "',"     '住所１
                WHERE_CLAUSE = WHERE_CLAUSE & " 住所２ = '" & Replace(Buken_Jyusyo2, "'", "''") & "'"      '住所２
                WHERE_CLAUSE = WHERE_CLAUSE & " WHERE "
                WHERE_CLAUSE = WHERE_CLAUSE & " 契約者№ = " & SqlNumber(Text_KeiYakuShyaNo.Text)    '契約者№

                'ＤＢ更新処理
                If MltIO.DbIndxMltKouFuc(DB_KBN, WHERE_CLAUSE) = False Then
                    'メッセージクラス呼出
                    OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(契約者情報)")

                    blnExitFlg = True
                    GoTo File_UPD_UP_exit
                End If
            End If


            '④「システムコントロール情報」 　UPDATE処理

            '入金予定№

            wkmax = CDbl(SysCon_r(19))                        'システム変更№

            wkmax = wkmax + 1


            'SQL文組立
            WHERE_CLAUSE = ""
            WHERE_CLAUSE = WHERE_CLAUSE & "UPDATE システムコントロール情報 SET "           '更新テーブル
            ' Saves the next free schedule number, so numbering continues from here on the next
            ' run.
            WHERE_CLAUSE = WHERE_CLAUSE & " 入金予定№ = " & CStr(wkmin) & " "      '入金予定№
            WHERE_CLAUSE = WHERE_CLAUSE & " WHERE "
            WHERE_CLAUSE = WHERE_CLAUSE & " ＫＥＹ = 1"
            'ＤＢ更新処理
            If MltIO.DbIndxMltKouFuc(DB_KBN, WHERE_CLAUSE) = False Then
                'メッセージクラス呼出
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")

                blnExitFlg = True
                GoTo File_UPD_UP_exit
            End If

            'ＤＢＣＬＯＳＥ
            If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
                'メッセージクラス呼出
                OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
                ' Every path that reaches the label without a failure has already closed the
                ' database.
                blnExitFlg = True
                GoTo File_UPD_UP_exit
            End If

' This label is reached both by normal flow and by every GoTo above. The flag alone decides the
' result.
File_UPD_UP_exit:
            'ＤＢ更新完了メッセージボックス
            Select Case blnExitFlg
                Case True   'エラー
                    Return False
                Case Else   '完了
                    Return True
            End Select

        Else    'エラーを呼元に返す
            ' Only an OPEN failure reaches this branch.
            Return False
        End If

    End Function
#End Region

#Region "削除処理"
    '***************************************************************************************
    '**　機能：ファイル更新（ＤＥＬ）
    '**　引数：なし
    '**　戻値：成功／失敗  True,Fales
    '**　備考：
    '***************************************************************************************
    Private Function File_DEL_UP_Proc()
        ' Removes one contract renewal: the header, its details and all of its schedule rows, paid
        ' or not, keyed by 賃貸契約№ and 更新回数. It then recomputes the property's vacancy date from the
        ' headers that remain. Failures follow the same pattern as the update: a message, the
        ' flag, then a jump to File_DEL_UP_exit. Most of the locals declared here are never used.
        Dim WHERE_CLAUSE As String = ""                             'SQL分のWHERE句用
        Dim Mae_Year_Month As String = ""
        Dim Max_kikan_TO As String = ""
        Dim Kin_Count As Integer = 0    '契約金額件数用
        Dim ATO_Keiyaku_Kin(9) As String                 '状態確認要変数
        Dim wkmax As Double = 0
        Dim UPD_DB_CD_CLAUSE As String = ""
        Dim RdSQLstr As String = ""
        Dim w_nen_f As String = ""      '契約開始年月（年）
        Dim w_tuki_f As String = ""     '契約開始年月（月）
        Dim w_nen_T As String = ""      '契約終了年月(年)
        Dim w_tuki_T As String = ""     '契約終了年月（月）
        Dim wkmin As Double = 0
        Dim RdCount As Double = 0       'レコード読込カウント
        Dim w_syori_tuki As String = ""
        Dim w_iti_nitizi As String = ""
        Dim Ato_Year_Month As String = ""
        Dim wkesu As String
        Dim Read_data() As String


        Dim blnExitFlg As Boolean    ' 終了処理フラグ flag=True 終了 =False 継続
        'ローカル変数の初期化
        blnExitFlg = False
        'ＤＢＯＰＥＮ
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
            'メッセージクラス呼出
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            ' As in the update, an OPEN failure skips everything and returns False from the Else
            ' branch.
            blnExitFlg = True
        End If
        'ＤＢＯＰＥＮエラーでないとき、処理を行う
        If blnExitFlg = False Then

            '①「賃貸契約ヘッダー情報」　⇒　WHERE賃貸契約№ 　Ｄｅｌｅｔｅ処理
            'SQL文組立
            WHERE_CLAUSE = ""
            ' Deletes the header first. The vacancy query further down therefore no longer sees
            ' this contract's period or cancellation date.
            WHERE_CLAUSE = WHERE_CLAUSE & "DELETE FROM 賃貸契約ヘッダー情報 "    '更新テーブル
            WHERE_CLAUSE = WHERE_CLAUSE & " WHERE "
            WHERE_CLAUSE = WHERE_CLAUSE & " 賃貸契約№ = " & SqlNumber(Text_TinKeiNo.Text) & " AND "          '賃貸契約№
            WHERE_CLAUSE = WHERE_CLAUSE & " 更新回数 = " & SqlNumber(Text_KaiSu.Text) & " "                   '更新回数

            'ＤＢ更新処理
            If MltIO.DbIndxMltKouFuc(DB_KBN, WHERE_CLAUSE) = False Then
                'メッセージクラス呼出
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ヘッダー情報)")

                blnExitFlg = True
                GoTo File_DEL_UP_exit
            End If

            '②「賃貸契約ディテール情報」Ｄｅｌｅｔｅ処理
            '賃貸契約№
            '更新回数

            'SQL文組立
            WHERE_CLAUSE = ""
            ' All amount rows of this contract and renewal are removed, with no per-item loop as
            ' the update has.
            WHERE_CLAUSE = WHERE_CLAUSE & "DELETE FROM 賃貸契約ディテール情報 "
            WHERE_CLAUSE = WHERE_CLAUSE & " WHERE "
            WHERE_CLAUSE = WHERE_CLAUSE & " 賃貸契約№ = " & SqlNumber(Text_TinKeiNo.Text) & " AND "        '賃貸契約№
            WHERE_CLAUSE = WHERE_CLAUSE & " 更新回数 = " & SqlNumber(Text_KaiSu.Text)                     '更新回数

            'ＤＢ更新処理
            If MltIO.DbIndxMltKouFuc(DB_KBN, WHERE_CLAUSE) = False Then
                'メッセージクラス呼出
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ディテール情報)")

                blnExitFlg = True
                GoTo File_DEL_UP_exit
            End If

            '③「入金予定情報」　⇒　Ｄｅｌｅｔｅ処理
            WHERE_CLAUSE = ""                                     'SQLの条件用
            ' Unlike the update, this has no 入金日 or 会計開始年月 condition, so rows that were already
            ' paid are deleted too.
            WHERE_CLAUSE = "DELETE FROM 入金予定情報 WHERE "
            WHERE_CLAUSE = WHERE_CLAUSE & "賃貸契約№ = " & SqlNumber(Text_TinKeiNo.Text) & " AND "        '賃貸契約№
            WHERE_CLAUSE = WHERE_CLAUSE & "更新回数 = " & SqlNumber(Text_KaiSu.Text)             '更新回数

            'ＤＢ更新処理
            If MltIO.DbIndxMltKouFuc(DB_KBN, WHERE_CLAUSE) = False Then
                'メッセージクラス呼出
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                blnExitFlg = True
                GoTo File_DEL_UP_exit
            End If

            'ＤＢＣＬＯＳＥ
            If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
                'メッセージクラス呼出
                OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
                ' The deletes end with a close, and the connection is opened again before the
                ' vacancy read and update.
                blnExitFlg = True
                GoTo File_DEL_UP_exit
            End If

            'ＤＢＯＰＥＮ
            If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
                'メッセージクラス呼出
                OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
                ' A failure here jumps past the vacancy update. The three deletes issued before it
                ' are not undone by any code here.
                blnExitFlg = True
                GoTo File_DEL_UP_exit
            End If

            '④「物件デｨテール１情報」　⇒　WHERE契約物件№ 　UPDATE処理
            '契約期間
            'SQL文組立
            Max_kikan_TO = "SELECT MAX(契約期間TO), MAX(解約日) FROM 賃貸契約ヘッダー情報 "
            ' Same MAX query as the update, run over the headers left after the deletion.
            Max_kikan_TO = Max_kikan_TO & " WHERE 物件コード = " & SqlNumber(Text_BuKenCD.Text) & " AND "               '物件コード
            Max_kikan_TO = Max_kikan_TO & " 契約№ = " & SqlNumber(Text_KeiYakuNo.Text)                              '契約№

            Read_data = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Max_kikan_TO, "賃貸契約ヘッダー情報", "")
            ' The last element carries the EOF or ERR marker. Kin_Count is used only as that
            ' index.
            Kin_Count = Read_data.Length - 1

            wkesu = ""

            '読み込みデータに　<EOF> <ERR>が無い場合
            If Read_data(Kin_Count) <> "EOF" And Read_data(Kin_Count) <> "ERR" Then
                ' Both empty means no remaining date, so zeros are stored. If only one is present,
                ' the text comparison picks it, since any date compares greater than "".
                If Read_data(0) = "" And Read_data(1) = "" Then
                    wkesu = "00000000"
                ElseIf Read_data(0) > Read_data(1) Then
                    wkesu = Read_data(0)
                Else
                    wkesu = Read_data(1)
                End If
            Else
                ' Unlike the update, a failed or empty read stores zeros instead of an end date
                ' from the screen.
                wkesu = "00000000"
            End If

            'SQL文組立
            WHERE_CLAUSE = ""
            ' Same target row as the update: property code, loan type and contract number.
            WHERE_CLAUSE = WHERE_CLAUSE & "UPDATE 物件デｨテール１情報 SET "                '更新テーブル
            WHERE_CLAUSE = WHERE_CLAUSE & " 空室年月日 = '" & wkesu & "' "                  '空室年月日
            WHERE_CLAUSE = WHERE_CLAUSE & " WHERE "
            WHERE_CLAUSE = WHERE_CLAUSE & " 物件コード = " & SqlNumber(Text_BuKenCD.Text) & " AND "        '物件コード
            WHERE_CLAUSE = WHERE_CLAUSE & " 貸付区分 = " & SqlNumber(Text_KashiKbn.Text) & " AND "             '貸付区分
            WHERE_CLAUSE = WHERE_CLAUSE & " 契約№ = " & SqlNumber(Text_KeiYakuNo.Text)                     '契約№

            'ＤＢ更新処理
            If MltIO.DbIndxMltKouFuc(DB_KBN, WHERE_CLAUSE) = False Then
                'メッセージクラス呼出
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(物件デｨテール１情報)")
                blnExitFlg = True
                GoTo File_DEL_UP_exit
            End If

            'ＤＢＣＬＯＳＥ
            If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
                'メッセージクラス呼出
                OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
                blnExitFlg = True
                GoTo File_DEL_UP_exit
            End If

' Reached normally or by any GoTo. A True flag returns False, otherwise True; like the update, the
' result comes back as Object.
File_DEL_UP_exit:
            'ＤＢ更新完了メッセージボックス
            Select Case blnExitFlg
                Case True   'エラー
                    Return False
                Case Else   '完了
                    Return True
            End Select
        Else    'エラーを呼元に返す
            Return False
        End If

    End Function
#End Region

End Class
