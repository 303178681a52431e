Option Strict Off
Option Explicit On

Imports GarneNo

Partial Public Class YK1I05F
    Inherits System.Windows.Forms.Form

    '変数定義

    '========================================================================================
    'name        : File_INS_UP_Proc
    'function    : 賃貸契約の更新処理
    '               : 賃貸契約ヘッダー情報・ディテール情報・入金予定情報の追加
    '               : 物件デｨテール１情報・システムコントロール情報の更新
    'return      : True:正常 False:異常
    '========================================================================================
    Private Function File_INS_UP_Proc() As Object

        ' Cursor and end bound of the billing loop below, both set to day 1 of a month by the 入金区分
        ' Select.
        Dim Nyuryouku_NissuF As Date, Nyuryouku_NissuT As Date
        Dim KouKei_kin As Double            '消費税合計金額

        Dim ret As Double
        Dim i As Integer                    'ループカウンター
        ' Ten slots filled from Text_Kin01 to Text_kin10 and indexed like KIN_NM, so item i's
        ' amount is Kanri_kin(i); values are held as strings and spliced into the SQL text as they
        ' stand.
        Dim Kanri_kin(9) As String                  '変更前の金額

        Dim strYearF As String              '入力日付年
        Dim strMonthF As String             '入力日付月
        Dim strYearT As String              '入力日付年
        Dim strMonthT As String             '入力日付月

        ' 1 for the first billing period of the loop and 2 afterwards; it picks which output flag
        ' decides whether an item's row is inserted, and which データ区分 value is written.
        Dim Syori_Kaisu As Double           '処理回数 1:初回 2:以降
        ' Next 入金予定№ to hand out, seeded from SysCon_r(20), raised once per item in every period
        ' and written back to システムコントロール情報 at the end.
        Dim KEY_NO As Double                '入金予定№

        Dim strYear As String               '更新年(システム日付)
        Dim strMonth As String              '更新月(システム日付)

        Dim wSyaBun_Kin As Double           '消費税金額
        Dim Nyuryou_Yotei_No As Double          '入金予定№

        Dim strNyuryouku_Yotei_Nensetu As String
        Dim strSYORI_TUKI As String
        Dim File_Inf As String = ""              'ファイル情報取得用

        ' Net amount of the current schedule row; the CInt conversions make it a whole number
        ' before it is written.
        Dim Kanri_kin_Cho As Integer                 '税抜き金額

        '変数初期化'
        File_INS_UP_Proc = False
        i = 0
        Nyuryou_Yotei_No = 0
        strYear = ""
        strMonth = ""
        strYearF = ""
        strMonthF = ""
        strYearT = ""
        strMonthT = ""
        KEY_NO = 0
        Syori_Kaisu = 0
        strSYORI_TUKI = ""
        strNyuryouku_Yotei_Nensetu = ""

        '物件コード・貸付区分・契約№は数値としてSQLに埋め込むため数値形式を確認
        If Not IsNumericText(Text_BuKenCD.Text) OrElse Not IsNumericText(Text_KashiKbn.Text) OrElse Not IsNumericText(Text_KeiYakuNo.Text) Then
            ' Nothing has been opened or written yet, so this exit leaves the database untouched
            ' and the function returns the False set above.
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ヘッダー情報)")
            Exit Function
        End If

        'DBオープン
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then                                   'OPEN時エラー処理
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            Exit Function
        End If

        '賃貸契約ヘッダー情報処理（更新）'

        File_Inf = ""
        ' Stamps 更新日 on the header row matched by Tintai_Keiyaku_No and Kousin_Kaisu; the insert
        ' below then adds a row for the same contract with 更新回数 taken from Labe_KouSu.Text.
        File_Inf = File_Inf & "UPDATE 賃貸契約ヘッダー情報 SET "
        File_Inf = File_Inf & " 更新日 = '" & UP_YMD & "' "
        File_Inf = File_Inf & " WHERE "
        File_Inf = File_Inf & " 賃貸契約№ = " & Tintai_Keiyaku_No & " AND "
        File_Inf = File_Inf & " 更新回数 = " & Kousin_Kaisu                                 'H20/03/09
        ' From here on, each failed statement shows SYS999 naming its table and leaves the
        ' function returning False.
        If MltIO.DbIndxMltKouFuc(DB_KBN, File_Inf) = False Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ヘッダー情報)")
            Exit Function
        End If

        'INSERT文作成'

        File_Inf = ""
        File_Inf = "INSERT INTO 賃貸契約ヘッダー情報( "
        File_Inf = File_Inf & "賃貸契約№,"
        File_Inf = File_Inf & "更新回数,"
        File_Inf = File_Inf & "契約者№,"
        File_Inf = File_Inf & "物件コード,"
        File_Inf = File_Inf & "物件区分,"
        File_Inf = File_Inf & "貸付区分,"
        File_Inf = File_Inf & "契約№,"
        File_Inf = File_Inf & "使用区分,"
        File_Inf = File_Inf & "入金区分,"
        File_Inf = File_Inf & "契約期間FROM,"
        File_Inf = File_Inf & "契約期間TO,"
        File_Inf = File_Inf & "入金口座番号,"
        File_Inf = File_Inf & "預り金残高,"
        File_Inf = File_Inf & "解約日,"
        File_Inf = File_Inf & "精算日,"
        File_Inf = File_Inf & "入金サイクル,"
        File_Inf = File_Inf & "更新日,"
        File_Inf = File_Inf & "精算金,"
        File_Inf = File_Inf & "使用者,"
        File_Inf = File_Inf & "ＵＰＤ日付,"
        File_Inf = File_Inf & "ＵＰＤ時間,"
        File_Inf = File_Inf & "消費税税率,"
        File_Inf = File_Inf & "消費税区分,"
        File_Inf = File_Inf & "消費税端数区分) "
        File_Inf = File_Inf & "VALUES("
        File_Inf = File_Inf & Tintai_Keiyaku_No & ","
        ' Labe_KouSu.Text is also the 更新回数 of every detail and schedule row written below, so all
        ' three tables share this generation number.
        File_Inf = File_Inf & Labe_KouSu.Text & ","
        File_Inf = File_Inf & Label_KeiyakusyaNo.Text & ","
        File_Inf = File_Inf & Text_BuKenCD.Text & ","
        File_Inf = File_Inf & read_T_Hed(4) & ","
        File_Inf = File_Inf & Text_KashiKbn.Text & ","
        File_Inf = File_Inf & Text_KeiYakuNo.Text & ","
        File_Inf = File_Inf & read_T_Hed(7) & ","
        File_Inf = File_Inf & read_T_Hed(8) & ","
        ' Contract dates are quoted as yyyyMMdd text; the schedule code later cuts year and month
        ' out of these same strings by position.
        File_Inf = File_Inf & "'" & F_Kik_YYYYMMDD & "',"
        File_Inf = File_Inf & "'" & T_Kik_YYYYMMDD & "',"
        File_Inf = File_Inf & read_T_Hed(11) & ","
        File_Inf = File_Inf & read_T_Hed(12) & ","
        File_Inf = File_Inf & "'00000000',"                 'H20/03/11  解約日→0
        File_Inf = File_Inf & "'00000000',"             '精算日　すでに精算しているデータリメイク分
        File_Inf = File_Inf & read_T_Hed(15) & ","
        File_Inf = File_Inf & "'00000000',"                 'H20/03/11  更新日→0
        File_Inf = File_Inf & "0,"                          'H20/03/11  精算金→0
        ' Single quotes are doubled so a name containing one stays inside the SQL string literal.
        File_Inf = File_Inf & "'" & Replace(Labe_SiyouNM.Text, "'", "''") & "',"
        File_Inf = File_Inf & "'" & UP_YMD & "',"
        File_Inf = File_Inf & "'" & UP_TIME & "',"
        ''''''''消費税率等の取得先を変更'''''''''''''''''''''
        File_Inf = File_Inf & SysCon_r(22) & ","
        ' Tax rate and rounding class come from SysCon_r while the tax class comes from
        ' read_T_Hed(22); the schedule tax arithmetic below uses the same three values.
        File_Inf = File_Inf & read_T_Hed(22) & ","           '消費税区分'
        File_Inf = File_Inf & SysCon_r(23) & ")"
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''

        If MltIO.DbIndxMltKouFuc(DB_KBN, File_Inf) = False Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ヘッダー情報)")
            Exit Function
        End If

        '賃貸契約ヘッダー情報処理ここまで（更新）'

        '賃貸契約ディテール情報処理（追加）'

        '金額初期化'
        Kanri_kin(0) = 0
        ' Kanri_kin is a String array, so each 0 is stored as the text "0", and a slot whose
        ' amount box is empty keeps it.
        Kanri_kin(1) = 0
        Kanri_kin(2) = 0
        Kanri_kin(3) = 0
        Kanri_kin(4) = 0
        Kanri_kin(5) = 0
        Kanri_kin(6) = 0
        Kanri_kin(7) = 0
        Kanri_kin(8) = 0
        Kanri_kin(9) = 0


        If Text_Kin01.Text <> "" Then
            Kanri_kin(0) = CDbl(Text_Kin01.Text)
        End If
        If Text_Kin02.Text <> "" Then
            Kanri_kin(1) = CDbl(Text_Kin02.Text)
        End If
        If Text_Kin03.Text <> "" Then
            Kanri_kin(2) = CDbl(Text_Kin03.Text)
        End If
        If Text_Kin04.Text <> "" Then
            Kanri_kin(3) = CDbl(Text_Kin04.Text)
        End If
        If Text_Kin05.Text <> "" Then
            Kanri_kin(4) = CDbl(Text_Kin05.Text)
        End If
        If Text_Kin06.Text <> "" Then
            Kanri_kin(5) = CDbl(Text_Kin06.Text)
        End If
        If Text_Kin07.Text <> "" Then
            Kanri_kin(6) = CDbl(Text_Kin07.Text)
        End If
        If Text_Kin08.Text <> "" Then
            Kanri_kin(7) = CDbl(Text_Kin08.Text)
        End If
        If Text_Kin09.Text <> "" Then
            Kanri_kin(8) = CDbl(Text_Kin09.Text)
        End If
        If Text_kin10.Text <> "" Then
            Kanri_kin(9) = CDbl(Text_kin10.Text)
        End If

        'ディテール情報の追加'

        i = 0
        ' One detail row per item; the loop stops at the first empty KIN_NM entry, and the same
        ' index i selects the item's code, amount, display position and three output flags.
        Do While KIN_NM(i) <> ""

            File_Inf = ""
            File_Inf = "INSERT INTO 賃貸契約ディテール情報( "
            File_Inf = File_Inf & "賃貸契約№,"
            File_Inf = File_Inf & "更新回数,"
            File_Inf = File_Inf & "管理項目コード,"
            File_Inf = File_Inf & "契約者№,"
            File_Inf = File_Inf & "物件コード,"
            File_Inf = File_Inf & "物件区分,"
            File_Inf = File_Inf & "貸付区分,"
            File_Inf = File_Inf & "契約№,"
            File_Inf = File_Inf & "管理項目名,"
            File_Inf = File_Inf & "契約金額,"
            File_Inf = File_Inf & "表示位置,"
            File_Inf = File_Inf & "新規出力区分,"
            File_Inf = File_Inf & "通常出力区分,"
            File_Inf = File_Inf & "更新出力区分,"
            File_Inf = File_Inf & "ＵＰＤ日付,"
            File_Inf = File_Inf & "ＵＰＤ時間) "
            File_Inf = File_Inf & "VALUES("
            File_Inf = File_Inf & Tintai_Keiyaku_No & ","
            File_Inf = File_Inf & Labe_KouSu.Text & ","
            File_Inf = File_Inf & KIN_NM_CD(i) & ","
            File_Inf = File_Inf & Label_KeiyakusyaNo.Text & ","
            File_Inf = File_Inf & Text_BuKenCD.Text & ","
            File_Inf = File_Inf & read_T_Hed(4) & ","
            File_Inf = File_Inf & Text_KashiKbn.Text & ","
            File_Inf = File_Inf & Text_KeiYakuNo.Text & ","
            File_Inf = File_Inf & "'" & Replace(KIN_NM(i), "'", "''") & "',"
            File_Inf = File_Inf & Kanri_kin(i) & ","
            File_Inf = File_Inf & DT2_DSP_ITI(i) & ","
            File_Inf = File_Inf & DT2_ADD_KBN(i) & ","
            File_Inf = File_Inf & DT2_TUJ_KBN(i) & ","
            File_Inf = File_Inf & DT2_KOU_KBN(i) & ","
            File_Inf = File_Inf & "'" & UP_YMD & "',"
            File_Inf = File_Inf & "'" & UP_TIME & "')"

            If MltIO.DbIndxMltKouFuc(DB_KBN, File_Inf) = False Then
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ディテール情報)")
                Exit Function
            End If
            i = i + 1
        Loop

        ' Both cases set the loop bounds to day 1 of the From and To months; monthly contracts
        ' shift both one month earlier. Example: From in month 4 of year Y and To in month 3 of
        ' Y+1 give a cursor running from month 3 of Y to month 2 of Y+1.
        Select Case read_T_Hed(8)        '入金区分 1:月単位 2:年単位
            Case 1        '月単位
                strYearF = Mid(F_Kik_YYYYMMDD, 1, 4)
                strMonthF = Mid(F_Kik_YYYYMMDD, 5, 2)
                strYearT = Mid(T_Kik_YYYYMMDD, 1, 4)
                strMonthT = Mid(T_Kik_YYYYMMDD, 5, 2)

                'H20.04.07　処理月設定ロジック変更/////////////////////
                Nyuryouku_NissuF = New System.DateTime(strYearF, strMonthF, 1)
                Nyuryouku_NissuF = Nyuryouku_NissuF.AddMonths(-1)
                '//////////////////////////////////////////////////////
                'H20.04.07　処理月設定ロジック変更/////////////////////
                Nyuryouku_NissuT = New System.DateTime(strYearT, strMonthT, 1)
                Nyuryouku_NissuT = Nyuryouku_NissuT.AddMonths(-1)
                '//////////////////////////////////////////////////////
            Case 2        '年単位
                strYearF = Mid(F_Kik_YYYYMMDD, 1, 4)
                strMonthF = Mid(F_Kik_YYYYMMDD, 5, 2)
                strYearT = Mid(T_Kik_YYYYMMDD, 1, 4)
                strMonthT = Mid(T_Kik_YYYYMMDD, 5, 2)

                Nyuryouku_NissuF = New System.DateTime(strYearF, strMonthF, 1)
                Nyuryouku_NissuT = New System.DateTime(strYearT, strMonthT, 1)

        End Select

        '入金予定情報処理（追加）'
        Syori_Kaisu = 1
        KEY_NO = CDbl(SysCon_r(20))
        ' The bound is inclusive, so the To month gets a period when a cycle step lands on it;
        ' each pass writes one schedule row per item.
        Do While Nyuryouku_NissuF <= Nyuryouku_NissuT   '期間From、期間Toをループ
            i = 0
            ' The tax sum restarts for each period, so item code 19 totals only this period's tax.
            KouKei_kin = 0
            'ここに来た時にはもう処理月が設定されてる。要注意！！
            strSYORI_TUKI = Mid(Format(Nyuryouku_NissuF, "yyyyMMdd"), 1, 6)
            ' The 処理月 column gets the month after the cursor for monthly contracts, undoing the
            ' one-month shift, and the cursor's month for yearly ones; only the first six
            ' characters, year and month, are kept.
            If CDbl(read_T_Hed(8)) = 1 Then
                strNyuryouku_Yotei_Nensetu = (Mid(Format(Nyuryouku_NissuF.AddMonths(1), "yyyyMMDD"), 1, 6))
            Else
                strNyuryouku_Yotei_Nensetu = (Mid(Format(Nyuryouku_NissuF, "yyyyMMdd"), 1, 6))
            End If

            Do While KIN_NM(i) <> ""
                Dim kin As String
                Dim s_yyobi As String

                '初回か否かで出力区分を判定し、追加処理スイッチを立てる'
                kin = Kanri_kin(i)
                s_yyobi = "ON"
                ' The first period keeps items whose 更新出力区分 flag is not "0", later periods those
                ' whose 通常出力区分 flag is not "0"; a dropped item gets amount 0 and an empty s_yyobi,
                ' so its row is built but never inserted.
                If Syori_Kaisu = 1 Then
                    If DT2_KOU_KBN(i) = "0" Then
                        kin = "0"
                        s_yyobi = ""
                    End If
                Else
                    If DT2_TUJ_KBN(i) = "0" Then
                        kin = "0"
                        s_yyobi = ""
                    End If
                End If

                ' Code 19 takes as its amount the tax summed from items placed before it in KIN_NM
                ' during this period; it carries no tax of its own and adds nothing to the sum.
                If KIN_NM_CD(i) = "19" Then

                    Kanri_kin_Cho = KouKei_kin
                    wSyaBun_Kin = 0
                    kin = CStr(CInt(KouKei_kin))
                Else
                    ' Tax class 0 and item codes 6, 7 and 17 carry no tax, so the net amount is
                    ' the entered amount.
                    If read_T_Hed(22) = 0 Or KIN_NM_CD(i) = "6" Or KIN_NM_CD(i) = "7" Or KIN_NM_CD(i) = "17" Then    '20110501 keyのわり算の3,4,5,9を消す
                        '税率０％の場合または２軒家の場合
                        Kanri_kin_Cho = CInt(CDbl(kin))         '内税でも外税でも消費税率０％なら消費税は０
                        wSyaBun_Kin = 0
                    Else

                        If read_T_Hed(22) = 1 Then
                            ' Class 1 treats the amount as tax-inclusive: tax is amount × rate ÷
                            ' (1 + rate). Example: amount 1250 at rate 0.25 with SysCon_r(23) 0
                            ' gives tax 250 and net 1000, and the written amount stays 1250.
                            ret = CDbl(kin) / ((CDbl(SysCon_r(22)) + 1.0) * 100) * (CDbl(SysCon_r(22)) * 100) + CDbl(SysCon_r(23)) / 10
                            ' Adding SysCon_r(23)/10 before Fix sets the rounding: 0 truncates and
                            ' 5 rounds half up for positive amounts.
                            wSyaBun_Kin = Fix(ret)
                            Kanri_kin_Cho = CInt(CDbl(kin) - wSyaBun_Kin)
                        Else
                            ' Other classes add tax on top: the net stays the entered amount and
                            ' the written amount becomes net plus tax. Example: 1000 at rate 0.25
                            ' gives tax 250 and amount 1250.
                            ret = CDbl(kin) * CDbl(SysCon_r(22)) + CDbl(SysCon_r(23)) / 10
                            wSyaBun_Kin = Fix(ret)
                            Kanri_kin_Cho = CInt(CDbl(kin))
                            kin = CStr(Kanri_kin_Cho + wSyaBun_Kin)
                        End If
                    End If
                    ' Tax of every item other than code 19 is summed here, whether or not that
                    ' item's row is inserted.
                    KouKei_kin = KouKei_kin + wSyaBun_Kin

                End If

                File_Inf = ""
                File_Inf = "INSERT INTO 入金予定情報( "
                File_Inf = File_Inf & "入金予定№,"
                File_Inf = File_Inf & "賃貸契約№,"
                File_Inf = File_Inf & "更新回数,"
                File_Inf = File_Inf & "処理月,"
                File_Inf = File_Inf & "管理項目コード,"
                File_Inf = File_Inf & "契約者№,"
                File_Inf = File_Inf & "物件コード,"
                File_Inf = File_Inf & "物件区分,"
                File_Inf = File_Inf & "貸付区分,"
                File_Inf = File_Inf & "契約№,"
                File_Inf = File_Inf & "管理項目名,"
                File_Inf = File_Inf & "入金予定金額,"
                File_Inf = File_Inf & "入金処理表示順番,"
                File_Inf = File_Inf & "入金予定年月,"
                File_Inf = File_Inf & "入金日,"
                File_Inf = File_Inf & "入金口座,"
                File_Inf = File_Inf & "データ区分,"
                File_Inf = File_Inf & "預かり金,"
                File_Inf = File_Inf & "入金金額,"
                File_Inf = File_Inf & "入金完了区分,"
                File_Inf = File_Inf & "ＵＰＤ日付,"
                File_Inf = File_Inf & "ＵＰＤ時間, "
                File_Inf = File_Inf & "税抜き金額, "
                File_Inf = File_Inf & "消費税金額, "
                File_Inf = File_Inf & "消費税区分) "
                File_Inf = File_Inf & "VALUES("
                File_Inf = File_Inf & CStr(KEY_NO) & ","
                File_Inf = File_Inf & Tintai_Keiyaku_No & ","
                File_Inf = File_Inf & Labe_KouSu.Text & ","
                File_Inf = File_Inf & strNyuryouku_Yotei_Nensetu & ","
                File_Inf = File_Inf & KIN_NM_CD(i) & ","
                File_Inf = File_Inf & Label_KeiyakusyaNo.Text & ","
                File_Inf = File_Inf & Text_BuKenCD.Text & ","
                File_Inf = File_Inf & read_T_Hed(4) & ","
                File_Inf = File_Inf & Text_KashiKbn.Text & ","
                File_Inf = File_Inf & Text_KeiYakuNo.Text & ","
                File_Inf = File_Inf & "'" & Replace(KIN_NM(i), "'", "''") & "',"
                File_Inf = File_Inf & kin & ","                         'MOD 2016/09/14
                File_Inf = File_Inf & DT2_DSP_NYK(i) & ","
                File_Inf = File_Inf & strSYORI_TUKI & ","
                File_Inf = File_Inf & "'00000000',"
                File_Inf = File_Inf & read_T_Hed(11) & ","
                ' データ区分 is 3 for rows of the first period and 2 for every later one.
                If Syori_Kaisu = 1 Then
                    File_Inf = File_Inf & "3,"
                Else
                    File_Inf = File_Inf & "2,"
                End If

                File_Inf = File_Inf & "0,"               '預かり金
                File_Inf = File_Inf & "0,"               '入金金額
                File_Inf = File_Inf & "0,"              '入金完了区分'
                File_Inf = File_Inf & "'" & UP_YMD & "',"
                File_Inf = File_Inf & "'" & UP_TIME & "',"

                ' Net and tax are written with "#0", whole numbers without separators, so they
                ' stay plain numeric SQL values.
                File_Inf = File_Inf & Format(Kanri_kin_Cho, "#0") & ","
                File_Inf = File_Inf & Format(CInt(wSyaBun_Kin), "#0") & ","       ' 端数切り捨て追加
                File_Inf = File_Inf & read_T_Hed(22) & ")"
                If s_yyobi = "ON" Then
                    If MltIO.DbIndxMltKouFuc(DB_KBN, File_Inf) = False Then
                        Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                        Exit Function
                    End If
                End If
                i = i + 1
                ' KEY_NO advances for every item, inserted or not, so a dropped item still uses up
                ' a number.
                KEY_NO = KEY_NO + 1

            Loop
            ' Every period after the first uses the 通常出力区分 flags and データ区分 2.
            Syori_Kaisu = 2

            ' The cursor steps by the 入金サイクル month count in read_T_Hed(15). Example: a cycle of 3
            ' starting at month 3 visits months 3, 6, 9 and so on until it passes the To bound.
            Nyuryouku_NissuF = Nyuryouku_NissuF.AddMonths(CInt(read_T_Hed(15)))
        Loop

        '入金予定情報処理ここまで（追加）'

        File_Inf = ""
        ' The property detail row for this property code, lending class and contract No. gets the
        ' new contract end as 空室年月日, written unquoted as a number.
        File_Inf = File_Inf & "UPDATE 物件デｨテール１情報 SET "
        File_Inf = File_Inf & " 空室年月日 = " & T_Kik_YYYYMMDD & " "
        File_Inf = File_Inf & " WHERE "
        File_Inf = File_Inf & " 物件コード = " & Text_BuKenCD.Text & " AND "
        File_Inf = File_Inf & " 貸付区分 = " & Text_KashiKbn.Text & " AND "
        File_Inf = File_Inf & " 契約№ = " & Text_KeiYakuNo.Text

        If MltIO.DbIndxMltKouFuc(DB_KBN, File_Inf) = False Then

            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
            Exit Function

        End If

        'システムコントロール情報の更新'

        Nyuryou_Yotei_No = CDbl(SysCon_r(19))
        Nyuryou_Yotei_No = Nyuryou_Yotei_No + 1


        '入金予定№の更新'

        File_Inf = ""
        ' KEY_NO is one past the last number handed out in the loop, so the next run continues
        ' from it.
        File_Inf = File_Inf & "UPDATE システムコントロール情報 SET "
        File_Inf = File_Inf & " 入金予定№ = " & CStr(KEY_NO) & " "
        File_Inf = File_Inf & " WHERE "
        File_Inf = File_Inf & " ＫＥＹ = 1"

        ' True is returned only when this update and the close both succeed.
        If MltIO.DbIndxMltKouFuc(DB_KBN, File_Inf) = False Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
        Else
            'DBクローズ'
            If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Else
                File_INS_UP_Proc = True
                Exit Function
            End If
        End If

    End Function

    '数値リテラルとして解釈できる文字列か判定
    Private Function IsNumericText(ByVal s As String) As Boolean
        Dim d As Decimal
        ' Float with the invariant culture accepts surrounding spaces, a leading sign, a decimal
        ' point and an exponent but no thousands separators; empty text fails.
        Return Decimal.TryParse(s, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, d)
    End Function

End Class
