Partial Public Class YK1I03F
    Inherits System.Windows.Forms.Form

    '（クラス）
    '（クラス）
    '（クラス）
    '（クラスを定義）

    '（データベース区分設定）
    '（データベース設定）

    Private Function File_UPD_UP_Proc()

        '********************************************************************************
        '　機能：賃貸契約ヘッダー情報の更新処理
        '　引数：
        '　戻値：True=更新成功、False=更新失敗
        '　機能：
        '********************************************************************************
        Dim strSQLStreing As String = ""
        Dim I As Integer
        Dim J As Integer
        Dim Work_Sql As String
        Dim SqlKey As String
        Dim wk_KIN_GAKU As String
        Dim KIN_MM As String
        Dim KIN_DD As String
        Dim SYORI_MM As String
        Dim SYORI_YY As String
        Dim wk_kei_seiyy As String
        Dim wk_kei_seimm As String
        Dim wk_kei_st As String
        Dim wk_kei_ed As String
        Dim DateTime1 As New DateTime
        Dim DateTime2 As New DateTime
        Dim YOTEI_NO As Double
        Dim KIN_FGAKU As Double
        Dim F_SYORI_MM As String = ""

        Dim u_read_r() As String                 '読込レコード
        Dim read_r() As String                   '読込レコード

        Dim wk_SYORI_YY As String
        Dim wk_SYORI_MM As String
        Dim wk_SYORI_YYMM As String
        Dim MAX_SYORI_YYMM As String
        ' cnt counts months but is held at 2 after the first month, so 1 means the first scheduled
        ' month and 2 any later one; it is also written as データ区分 of each inserted row.
        Dim cnt As Double
        Dim CNT_FG As Integer
        Dim FKIN_GAKU As Double
        ' FKIN_NEDA sums the tax of one month's items (or one re-read pass) so that an item coded
        ' 19 can take that sum as its amount.
        Dim FKIN_NEDA As Double
        Dim FKin_vl As Integer
        Dim SHIHARAI_YMD As String
        ' KEIYAKU_NO carries the next 入金予定№ to hand out, seeded from SysCon_r(20) and written back
        ' to system control after the inserts.
        Dim KEIYAKU_NO As Double
        Dim SEIKYU_flg As String
        Dim AM As String
        Dim m_cnt As Integer

        Work_Sql = ""                                          '初期化
        SqlKey = ""
        KIN_MM = ""
        SYORI_MM = ""
        SYORI_YY = ""

        wk_kei_seiyy = ""
        wk_kei_seimm = ""
        wk_kei_st = ""
        wk_kei_ed = ""
        wk_SYORI_YY = ""
        wk_SYORI_MM = ""
        wk_SYORI_YYMM = ""
        MAX_SYORI_YYMM = ""
        SHIHARAI_YMD = ""
        cnt = 0
        CNT_FG = 0
        YOTEI_NO = 0
        KEIYAKU_NO = 0

        '
        wk_kei_seiyy = CInt(Text_YY.Text) + Kei_Seiyy
        ' Builds the cancellation month as yyyyMM from the entered year plus Kei_Seiyy and the
        ' entered month; e.g. a sum of 2023 and month 4 give "202304", which bounds the later
        ' delete and selects the re-read rows.
        wk_kei_seimm = Format(CInt(wk_kei_seiyy), "0000") & Format(CInt(Text_MM.Text), "00")

        'データベースＯＰＥＮ
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            ' Nothing has been written yet, so an open failure returns directly; every write
            ' failure after this point jumps to F instead.
            Return False
        End If
        '★賃貸契約ヘッダー情報を更新する(DB)
        strSQLStreing = ""
        ' The contract header for this contract number and renewal count receives the cancellation
        ' date plus the update date and time stamps.
        strSQLStreing = strSQLStreing & "UPDATE 賃貸契約ヘッダー情報 SET "
        strSQLStreing = strSQLStreing & " 解約日 = " & "'" & Kai_YMD & "', "
        strSQLStreing = strSQLStreing & " ＵＰＤ日付 = " & "'" & UP_YMD & "', "
        strSQLStreing = strSQLStreing & " ＵＰＤ時間 = " & "'" & UP_TIME & "' "
        strSQLStreing = strSQLStreing & " WHERE "
        strSQLStreing = strSQLStreing & " 賃貸契約№ = " & read_T_Hed(0) & " AND "
        strSQLStreing = strSQLStreing & " 更新回数 = " & read_T_Hed(1)
        If MltIO.DbIndxMltKouFuc(DB_KBN, strSQLStreing) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
            ' F calls DbIndxMltKouRollbackFuc before returning False, so a failed write does not
            ' leave the earlier statements of this run in place through that path.
            GoTo F
        End If

        '--------------------------------------------------------------
        ' ===物件デｨテール１情報の対象データ読込  ================
        '--------------------------------------------------------------

        Work_Sql = ""
        ' The three text boxes go through CLng, so non-numeric text raises a conversion error here
        ' rather than producing a bad query.
        Work_Sql = "SELECT * FROM 物件デｨテール１情報 WHERE "
        Work_Sql = Work_Sql & "物件コード = " & CLng(Text_BukenCD.Text) & " AND "
        Work_Sql = Work_Sql & "貸付区分 = " & CLng(Text_KashiKbn.Text) & " AND "
        Work_Sql = Work_Sql & " 契約№ = " & CLng(Text_KeiYakuNo.Text)
        Work_Sql = Work_Sql & " ORDER BY 物件コード"

        '物件デｨテール１情報の読込()
        u_read_r = CType(MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Work_Sql, "物件デｨテール１情報", ""), Object())
        ' If the detail row is missing or the read fails, the connection is closed and True is
        ' returned with only the header update issued; the schedule rebuild below is skipped.
        J = u_read_r.Length - 1                                             '配列数
        If u_read_r(J) = "EOF" Or u_read_r(J) = "ERR" Then
            MltIO.DbIndxMltKouCloseFuc(DB_KBN)
            Return True
        End If

        ' The vacancy date is set only when header field 10 is at or above detail field 5;
        ' otherwise the detail row keeps its current values.
        If read_T_Hed(10) >= u_read_r(5) Then
            '********************************************************************************
            '　機能：物件デｨテール１情報の更新処理
            '　引数：
            '　戻値：True=更新成功、False=更新失敗
            '　機能：
            '********************************************************************************
            strSQLStreing = ""
            strSQLStreing = strSQLStreing & "UPDATE 物件デｨテール１情報 SET "
            strSQLStreing = strSQLStreing & " 空室年月日 = " & "'" & Kai_YMD & "', "
            strSQLStreing = strSQLStreing & " ＵＰＤ日付 = " & "'" & UP_YMD & "', "
            strSQLStreing = strSQLStreing & " ＵＰＤ時間 = " & "'" & UP_TIME & "' "
            strSQLStreing = strSQLStreing & " WHERE "
            strSQLStreing = strSQLStreing & " 物件コード = " & CLng(Text_BukenCD.Text) & " AND "
            strSQLStreing = strSQLStreing & " 貸付区分 = " & CLng(Text_KashiKbn.Text) & " AND "
            strSQLStreing = strSQLStreing & " 契約№ = " & CLng(Text_KeiYakuNo.Text)
            If MltIO.DbIndxMltKouFuc(DB_KBN, strSQLStreing) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
                GoTo F
            End If
        End If

        '--------------------------------------------------------------
        ' ===処理月の入金予定情報を削除する　==============
        '--------------------------------------------------------------
        strSQLStreing = ""
        ' Clears this contract's rows for the single processing month taken from the first six
        ' characters of header field 13, so the month loop can insert that month afresh.
        strSQLStreing = "DELETE FROM 入金予定情報 WHERE "
        strSQLStreing = strSQLStreing & "賃貸契約№ = " & read_T_Hed(0) & " AND "
        strSQLStreing = strSQLStreing & "更新回数 = " & read_T_Hed(1) & " AND "
        strSQLStreing = strSQLStreing & "処理月 = " & Mid(read_T_Hed(13), 1, 6) & " "
        If MltIO.DbIndxMltKouFuc(DB_KBN, strSQLStreing) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
            GoTo F
        End If

        ' The month loop reads the item arrays by index, so a failure here rolls back instead of
        ' running the loop.
        If TinKeyDtl_tbl_read() = False Then
            GoTo F
        End If

        ' Header field 8 picks the billing pattern; fields 9 and 10 give the first and last months
        ' as yyyyMM in their leading six characters.
        Select Case Val(read_T_Hed(8))
            Case 1                                          '日割り
                SYORI_YY = Mid(read_T_Hed(9), 1, 4)
                SYORI_MM = Mid(read_T_Hed(9), 5, 2)
                wk_kei_st = Mid(read_T_Hed(10), 1, 4)
                wk_kei_ed = Mid(read_T_Hed(10), 5, 2)
                DateTime1 = New DateTime(SYORI_YY, SYORI_MM, 1)
                ' In pattern 1 both bounds move one month earlier, e.g. field 9 "202304" and field
                ' 10 "202403" give a range from 2023-03 to 2024-02; the payment month adds the
                ' month back later.
                DateTime1 = DateTime1.AddMonths(-1)             '契約開始月の1ヶ月前を比較用に作る
                DateTime2 = New DateTime(wk_kei_st, wk_kei_ed, 1)
                DateTime2 = DateTime2.AddMonths(-1)             '契約終了日
            Case 2                                          '１ヶ月後払い
                SYORI_YY = Mid(read_T_Hed(9), 1, 4)
                SYORI_MM = Mid(read_T_Hed(9), 5, 2)
                wk_kei_st = Mid(read_T_Hed(10), 1, 4)
                wk_kei_ed = Mid(read_T_Hed(10), 5, 2)
                ' In pattern 2 the range runs from the start month to the end month unshifted, so
                ' the payment month and the processing month coincide.
                DateTime1 = New DateTime(SYORI_YY, SYORI_MM, 1)
                DateTime2 = New DateTime(wk_kei_st, wk_kei_ed, 1)
        End Select

        cnt = 0
        KEIYAKU_NO = SysCon_r(20)

        '------------------------------------------------------------------
        '入金予定情報の最新の入金予定年月を読込む
        '------------------------------------------------------------------
        SqlKey = "SELECT MAX(入金予定年月) FROM 入金予定情報 WHERE "
        ' The highest 入金予定年月 for this contract and renewal is read after the processing month was
        ' deleted, so the deleted rows do not raise it.
        SqlKey = SqlKey & "賃貸契約№ = " & read_T_Hed(0) & " AND "
        SqlKey = SqlKey & "更新回数 = " & read_T_Hed(1)
        '
        read_r = CType(MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlKey, "入金予定情報", ""), Object())
        I = read_r.Length - 1                                             '配列数
        If read_r(I) <> "EOF" And read_r(I) <> "ERR" Then
            MAX_SYORI_YYMM = read_r(0)
        Else
            ' With no existing rows the floor is "00000000", which every yyyyMM string passes in
            ' the insert check.
            MAX_SYORI_YYMM = "00000000"
        End If

        '-----------------------------------------------------------------
        '契約終了月まで月数分ループする
        '-----------------------------------------------------------------
        Do While DateTime1 <= DateTime2
            ' Each month restarts at the first item so every item is considered once per month.
            I = 0
            cnt = cnt + 1
            ' The first month uses the add flags and all later months the normal flags, so two
            ' values are enough.
            If cnt = 3 Then
                cnt = 2
            End If
            '------------------------------------------------------------------------
            '処理月の計算
            '------------------------------------------------------------------------
            wk_SYORI_YYMM = Mid(Format(DateTime1, "yyyyMMdd"), 1, 6)
            '-------------------------------------------------------------------
            '支払日の年月を取得
            If CInt(read_T_Hed(8)) = 1 Then                                                           '日割り時
                ' For pattern 1 the payment month is one month after the loop month, undoing the
                ' earlier shift; e.g. loop month 202303 gives 処理月 202304 while 入金予定年月 stays
                ' 202303.
                SHIHARAI_YMD = Mid(Format(DateTime1.AddMonths(1), "yyyyMMdd"), 1, 6)
            Else
                SHIHARAI_YMD = Mid(Format(DateTime1, "yyyyMMdd"), 1, 6)
            End If
            '-------------------------------------------------------------------
            FKIN_NEDA = 0
            '発生金額の入金予定情報への書込
            Do Until KIN_NM(I) = ""
                ' The item loop stops at the first empty name, so KIN_NM needs an empty entry
                ' after its last item.
                wk_KIN_GAKU = KIN_Gaku(I)
                SEIKYU_flg = "ON"
                If cnt = 1 Then
                    ' An item whose flag for this month is "0" gets amount 0 and an empty request
                    ' flag, which keeps it out of the insert.
                    If DT2_ADD_KBN(I) = "0" Then                                                'DT2_ADD_KBN = 加算区分
                        wk_KIN_GAKU = "0"
                        SEIKYU_flg = ""
                    End If
                Else
                    If DT2_TUJ_KBN(I) = "0" Then                                                'DT2_TUJ_KBN = 通常区分
                        wk_KIN_GAKU = "0"
                        SEIKYU_flg = ""
                    End If
                End If

                If KIN_NM_CD(I) <> "19" Then
                    ' Tax kind "0" in header field 22, or item codes 6, 7 and 17, carry no tax:
                    ' the whole amount is the tax-exclusive part.
                    If read_T_Hed(22) = "0" Or KIN_NM_CD(I) = "6" Or KIN_NM_CD(I) = "7" Or KIN_NM_CD(I) = "17" Then
                        FKin_vl = wk_KIN_GAKU
                        KIN_FGAKU = 0
                    Else
                        If read_T_Hed(22) = "1" Then
                            ' Inclusive tax is taken out of the amount; with SysCon_r(22) at 0.1
                            ' and SysCon_r(23) at 0, 5500 / 110 * 10 = 500 tax and 5000 net. A
                            ' SysCon_r(23) of 5 adds 0.5 before Fix, so 480.6 becomes 481.
                            FKIN_GAKU = wk_KIN_GAKU / ((SysCon_r(22) + 1) * 100) * (SysCon_r(22) * 100) + (SysCon_r(23) / 10)
                            KIN_FGAKU = Fix(FKIN_GAKU)
                            FKin_vl = wk_KIN_GAKU - KIN_FGAKU
                        Else
                            ' Exclusive tax is added on top; e.g. 5000 * 0.1 = 500 tax, so the
                            ' scheduled amount becomes 5500 while 5000 is kept as the
                            ' tax-exclusive part.
                            FKIN_GAKU = wk_KIN_GAKU * SysCon_r(22) + (SysCon_r(23) / 10)
                            KIN_FGAKU = Fix(FKIN_GAKU)
                            FKin_vl = wk_KIN_GAKU
                            wk_KIN_GAKU = FKin_vl + KIN_FGAKU
                        End If
                    End If
                    ' Only taxed items other than code 19 feed the month's tax total.
                    FKIN_NEDA = FKIN_NEDA + KIN_FGAKU
                Else
                    ' A code 19 item takes the tax total of items before it in the list, so its
                    ' place in the item order decides what it collects.
                    FKin_vl = CInt(FKIN_NEDA)
                    KIN_FGAKU = 0
                    wk_KIN_GAKU = CInt(FKIN_NEDA)
                End If

                '契約書より、解約月までの入金予定データを作成する
                strSQLStreing = ""
                ' Each inserted row starts unpaid: 入金日 '00000000' and zero for deposit, paid
                ' amount and completion flag.
                strSQLStreing = "INSERT INTO 入金予定情報( "
                strSQLStreing = strSQLStreing & "入金予定№,"
                strSQLStreing = strSQLStreing & "賃貸契約№,"
                strSQLStreing = strSQLStreing & "更新回数,"
                strSQLStreing = strSQLStreing & "処理月,"
                strSQLStreing = strSQLStreing & "管理項目コード,"
                strSQLStreing = strSQLStreing & "契約者№,"
                strSQLStreing = strSQLStreing & "物件コード,"
                strSQLStreing = strSQLStreing & "物件区分,"
                strSQLStreing = strSQLStreing & "貸付区分,"
                strSQLStreing = strSQLStreing & "契約№,"
                strSQLStreing = strSQLStreing & "管理項目名,"
                strSQLStreing = strSQLStreing & "入金予定金額,"
                strSQLStreing = strSQLStreing & "入金処理表示順番,"
                strSQLStreing = strSQLStreing & "入金予定年月,"
                strSQLStreing = strSQLStreing & "入金日,"
                strSQLStreing = strSQLStreing & "入金口座,"
                strSQLStreing = strSQLStreing & "データ区分,"
                strSQLStreing = strSQLStreing & "預かり金,"
                strSQLStreing = strSQLStreing & "入金金額,"
                strSQLStreing = strSQLStreing & "入金完了区分,"
                strSQLStreing = strSQLStreing & "ＵＰＤ日付,"
                strSQLStreing = strSQLStreing & "ＵＰＤ時間, "
                strSQLStreing = strSQLStreing & "税抜き金額, "
                strSQLStreing = strSQLStreing & "消費税金額, "
                strSQLStreing = strSQLStreing & "消費税区分) "
                strSQLStreing = strSQLStreing & "VALUES("
                ' The number comes from KEIYAKU_NO, which only moves when a row is actually
                ' written.
                strSQLStreing = strSQLStreing & KEIYAKU_NO & ","
                strSQLStreing = strSQLStreing & read_T_Hed(0) & ","
                strSQLStreing = strSQLStreing & read_T_Hed(1) & ","
                strSQLStreing = strSQLStreing & SHIHARAI_YMD & ","
                strSQLStreing = strSQLStreing & KIN_NM_CD(I) & ","
                strSQLStreing = strSQLStreing & read_T_Hed(2) & ","
                strSQLStreing = strSQLStreing & read_T_Hed(3) & ","
                strSQLStreing = strSQLStreing & read_T_Hed(4) & ","
                strSQLStreing = strSQLStreing & read_T_Hed(5) & ","
                strSQLStreing = strSQLStreing & read_T_Hed(6) & ","
                strSQLStreing = strSQLStreing & "'" & KIN_NM(I) & "',"
                strSQLStreing = strSQLStreing & wk_KIN_GAKU & ","
                strSQLStreing = strSQLStreing & DT2_DSP_ITI(I) & ","
                strSQLStreing = strSQLStreing & wk_SYORI_YYMM & ","
                strSQLStreing = strSQLStreing & "'00000000',"
                strSQLStreing = strSQLStreing & read_T_Hed(11) & ","
                strSQLStreing = strSQLStreing & cnt & ","
                strSQLStreing = strSQLStreing & "0,"
                strSQLStreing = strSQLStreing & "0,"
                strSQLStreing = strSQLStreing & "0,"
                strSQLStreing = strSQLStreing & "'" & UP_YMD & "',"
                strSQLStreing = strSQLStreing & "'" & UP_TIME & "',"
                strSQLStreing = strSQLStreing & Format(FKin_vl, "#0") & ","
                strSQLStreing = strSQLStreing & Format(CInt(KIN_FGAKU), "#0") & ","
                strSQLStreing = strSQLStreing & read_T_Hed(22) & ")"
                ' A row is written only for months at or after the largest existing 入金予定年月
                ' (compared as text, so both must be digit strings of the same layout) and only
                ' when its request flag is on.
                If wk_SYORI_YYMM >= MAX_SYORI_YYMM Then
                    If SEIKYU_flg = "ON" Then
                        If MltIO.DbIndxMltKouFuc(DB_KBN, strSQLStreing) = False Then
                            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                            GoTo F
                        End If
                        ' Advancing only after a successful insert keeps the handed-out numbers
                        ' consecutive.
                        KEIYAKU_NO = KEIYAKU_NO + 1
                    End If
                End If
                I = I + 1
            Loop
            ' The loop steps by header field 15 months, e.g. a value of 3 visits 2023-03, 2023-06
            ' and so on until the end bound is passed.
            DateTime1 = DateTime1.AddMonths(read_T_Hed(15))        'ループ処理
        Loop

        '入金予定情報から解約処理月より先のデータがあれば削除する
        Work_Sql = ""                                          '初期化
        ' Rows beyond the cancellation month are removed, including any the loop just created;
        ' e.g. cancelling in 202304 with an end of 202403 drops 202305 to 202403.
        Work_Sql = "DELETE FROM 入金予定情報 WHERE "
        Work_Sql = Work_Sql & "賃貸契約№ = " & read_T_Hed(0) & " AND "
        Work_Sql = Work_Sql & "更新回数 = " & read_T_Hed(1) & " AND "
        Work_Sql = Work_Sql & "処理月 > " & wk_kei_seimm & " "
        If MltIO.DbIndxMltKouFuc(DB_KBN, Work_Sql) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
            GoTo F
        End If

        '********************************************************************************
        '　機能：システムコントロール情報の入金予定№を更新する
        '　引数：
        '　戻値：True=更新成功、False=更新失敗
        '********************************************************************************
        CNT_FG = 0
        '★システムコントロール情報を更新する(DB)
        strSQLStreing = ""
        ' The next free number is stored on system control row ＫＥＹ = 1, so it must follow all
        ' inserts of this run.
        strSQLStreing = strSQLStreing & "UPDATE システムコントロール情報 SET "
        strSQLStreing = strSQLStreing & " 入金予定№ = " & KEIYAKU_NO & " "
        strSQLStreing = strSQLStreing & " WHERE "
        strSQLStreing = strSQLStreing & " ＫＥＹ = 1"
        If MltIO.DbIndxMltKouFuc(DB_KBN, strSQLStreing) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
            GoTo F
        End If

        'データベースＣＬＯＳＥ
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            ' The connection is closed and reopened between the rebuild and the re-read; failures
            ' at these two points return False without the rollback at F.
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Return False
        End If
        'データベースＯＰＥＮ
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            Return False
        End If

        '------------------------------------------------------------------
        '入金予定情報から処理月のデータを読込む
        '-------------------------------------------------------------------
        'SELECT文の生成()
        Work_Sql = ""                                          '初期化
        ' Re-reads the cancellation month's rows in display order, which the code 19 tax sum
        ' relies on.
        Work_Sql = "SELECT *  FROM 入金予定情報 WHERE "
        Work_Sql = Work_Sql & "賃貸契約№ = " & read_T_Hed(0) & " AND "
        Work_Sql = Work_Sql & "更新回数 = " & read_T_Hed(1) & " AND "
        Work_Sql = Work_Sql & "処理月 = " & wk_kei_seimm
        Work_Sql = Work_Sql & " ORDER BY 入金処理表示順番"
        '入金予定情報の読込()
        read_r = CType(MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, Work_Sql, "入金予定情報クエリ"), Object())
        I = read_r.Length - 1
        '作業用変数クリア()
        FKIN_NEDA = 0
        'ワーク読込み
        Do While read_r(I) <> "EOF" And read_r(I) <> "ERR"
            ' The open call only positions the reader; each row comes from this read, and an "EOF"
            ' or "ERR" row ends the pass.
            read_r = MltRead.DbIndxMltReadFuc(DB_KBN)      'クエリよりデータを読込む
            If read_r(I) = "EOF" Or read_r(I) = "ERR" Then
                Exit Do
            Else
                CNT_FG = 1
                ' Tax kinds 0 and 1 take the base amount from column 11, other kinds from column
                ' 22, as in File_INS_UP_Proc.
                If read_r(24) = "0" Or read_r(24) = "1" Then
                    AM = read_r(11)
                Else
                    AM = read_r(22)
                End If

                '********************************************************************************
                '　機能：日割り額の計算
                '　引数：
                '　戻値：True=更新成功、False=更新失敗
                '　機能：
                '********************************************************************************

                '日割りの場合、１ヶ月分の計算を行ない日割額を表示する
                If Val(Ohnar_r(12)) = 1 Then     '1:日割りの場合
                    ' With actual-day proration the divisor is the length of the cancellation
                    ' month, found by stepping from its first day to the day before the next
                    ' month; e.g. Kai_YMD 20240215 gives 29. DateTime1 can be reused because the
                    ' month loop is finished.
                    If Val(Ohnar_r(13)) = 1 Then         '実日割り計算
                        wk_SYORI_YY = Mid(Kai_YMD, 1, 4)
                        wk_SYORI_MM = Mid(Kai_YMD, 5, 2)
                        F_SYORI_MM = Mid(Kai_YMD, 1, 4)
                        DateTime1 = New DateTime(wk_SYORI_YY, wk_SYORI_MM, 1)
                        DateTime1 = DateTime1.AddMonths(1)
                        DateTime1 = DateTime1.AddDays(-1)
                        KIN_DD = Mid(Format(DateTime1, "yyyyMMdd"), 7, 2)
                    Else
                        ' Otherwise a fixed day count from Ohnar_r(14) is the divisor.
                        KIN_DD = Ohnar_r(14)            '割り計算日()入力
                    End If
                    ' When the entered day equals the divisor the full amount is kept unchanged.
                    If CInt(KIN_DD) = CInt(Text_DD.Text) Then
                        YOTEI_NO = AM
                    Else
                        ' Proration truncates toward zero; e.g. 62000 over a 31-day divisor with
                        ' day 15 gives 62000 / 31 * 15 = 30000.
                        YOTEI_NO = Fix(AM / KIN_DD * CInt(Text_DD.Text))
                    End If
                Else
                    YOTEI_NO = AM
                End If

                '********************************************************************************
                '　機能：消費税額の計算
                '　引数：
                '　戻値：True=更新成功、False=更新失敗
                '　機能：
                '********************************************************************************

                If read_r(4) <> "19" Then
                    ' The same tax rules as the insert pass, but the kind comes from the row's
                    ' column 24 and the item code from column 4.
                    If read_r(24) = "0" Or read_r(4) = "6" Or read_r(4) = "7" Or read_r(4) = "17" Then
                        FKin_vl = YOTEI_NO
                        KIN_FGAKU = 0
                    Else
                        If read_r(24) = "1" Then
                            FKIN_GAKU = YOTEI_NO / ((SysCon_r(22) + 1) * 100) * (SysCon_r(22) * 100) + (SysCon_r(23) / 10)
                            KIN_FGAKU = Fix(FKIN_GAKU)
                            FKin_vl = YOTEI_NO - KIN_FGAKU
                        Else
                            FKIN_GAKU = YOTEI_NO * SysCon_r(22) + (SysCon_r(23) / 10)
                            KIN_FGAKU = Fix(FKIN_GAKU)
                            FKin_vl = YOTEI_NO
                            YOTEI_NO = FKin_vl + KIN_FGAKU
                        End If
                    End If
                    FKIN_NEDA = FKIN_NEDA + KIN_FGAKU
                Else                                    '項目コード'19'
                    ' A code 19 row takes the tax of rows read before it in this pass; FKIN_NEDA
                    ' was reset just before the loop.
                    FKin_vl = CInt(FKIN_NEDA)
                    KIN_FGAKU = 0
                    YOTEI_NO = CInt(FKIN_NEDA)
                End If
                '管理項目情報の読込
                Work_Sql = "SELECT * FROM 管理項目情報 WHERE 管理項目コード = " & read_r(4)
                Dim wk_ITEM() As String
                ' Each row's item code must exist in the management item master; a missing item
                ' rolls everything back.
                wk_ITEM = CType(MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Work_Sql, "管理項目情報", ""), Object())

                m_cnt = wk_ITEM.Length - 1
                If wk_ITEM(m_cnt) = "EOF" Or wk_ITEM(m_cnt) = "ERR" Then
                    OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(管理項目コード)")
                    GoTo F
                End If
                '********************************************************************************
                '　機能：入金予定情報の更新処理
                '　引数：
                '　戻値：True=更新成功、False=更新失敗
                '　機能：
                '********************************************************************************

                strSQLStreing = ""
                strSQLStreing = strSQLStreing & "UPDATE 入金予定情報 SET "
                strSQLStreing = strSQLStreing & " 入金予定金額 = " & YOTEI_NO & ", "
                strSQLStreing = strSQLStreing & " 税抜き金額 = " & Format(FKin_vl, "#0") & ", "
                strSQLStreing = strSQLStreing & " 消費税金額 = " & Format(CInt(KIN_FGAKU), "#0") & ", "
                ' The display order is refreshed from column 6 of the item master and the data
                ' kind is set to 9.
                strSQLStreing = strSQLStreing & " 入金処理表示順番 = " & wk_ITEM(6) & ", "
                strSQLStreing = strSQLStreing & " データ区分 = 9, "
                strSQLStreing = strSQLStreing & " ＵＰＤ日付 = " & "'" & UP_YMD & "', "
                strSQLStreing = strSQLStreing & " ＵＰＤ時間 = " & "'" & UP_TIME & "' "
                strSQLStreing = strSQLStreing & " WHERE "
                ' The update is keyed by the row's own 入金予定№ from column 0, so only that row
                ' changes.
                strSQLStreing = strSQLStreing & " 入金予定№ = " & read_r(0)
                If MltIO.DbIndxMltKouFuc(DB_KBN, strSQLStreing) = False Then
                    OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                    GoTo F
                End If
            End If
        Loop
        'データベースＣＬＯＳＥ
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Return False
        End If

        ' Reached only after every write, the close and the re-read pass have succeeded.
        Return True
F:
        ' Every write or lookup failure after the first open ends here, rolling back before False
        ' is returned.
        MltIO.DbIndxMltKouRollbackFuc(DB_KBN)
        Return False
    End Function

End Class
