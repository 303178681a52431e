' Registers a rental contract from the form's fields and checks its period. EntChk_YMD_To compares
' the entered From and To dates, and for an existing contract with a renewal count above zero it
' also checks them against the next renewal's stored row. File_INS_UP_Proc opens the database and
' inserts the contract header with renewal count 0. It then writes one detail row per entry in
' KIN_NM and the payment-schedule rows for each cycle, sets the property's vacancy date, may copy
' the property address to the contractor, and stores the next contract and schedule numbers in the
' control row. SysCon_r(19), SysCon_r(20), SysCon_r(22) and SysCon_r(23), the KIN_NM-parallel
' arrays and F_Kik_YYYYMMDD/T_Kik_YYYYMMDD are read but not set here, so they must be filled
' before the write runs.
Partial Public Class YK1M07F
    Inherits System.Windows.Forms.Form

#Region "変数定義"
    'DB操作クラス

#End Region

#Region "入力可能チェック"
    ''' <summary>
    ''' Checks the entered period. It returns False when To is before From, or when a next renewal
    ''' exists and To is not earlier than element 9 of that renewal's row. Equal From and To dates
    ''' pass. It is declared without a return type, so callers get an Object.
    ''' </summary>
    Private Function EntChk_YMD_To()
        Dim TO_YM As String = ""
        Dim F_YM As String = ""
        Dim w_Kaikei_YM_T As String
        Dim w_Kaikei_YM_F As String

        w_Kaikei_YM_T = ""
        w_Kaikei_YM_F = ""

        ' Kei_Seiyy is added to the entered year, then year, month and day are zero-padded into an
        ' eight-digit yyyyMMdd key; a year sum of 2024 with month 3 and day 5 gives "20240305".
        TO_YM = (CInt(Text_YY_t.Text) + Kei_Seiyy)
        w_Kaikei_YM_T = Format(CInt(TO_YM), "0000") + Format(CInt(Text_MM_t.Text), "00") + Format(CInt(Text_DD_t.Text), "00")
        F_YM = (CInt(Text_YY_f.Text) + Kei_Seiyy)
        w_Kaikei_YM_F = Format(CInt(F_YM), "0000") + Format(CInt(Text_MM_f.Text), "00") + Format(CInt(Text_DD_f.Text), "00")

        ' Both keys are fixed-width digit strings, so the string comparison orders them the same
        ' way as the dates.
        If w_Kaikei_YM_T < w_Kaikei_YM_F Then
            '期間の入力範囲が正しくありません。

            Return False
        End If

        '契約番号なし以外（新規契約時チェックしない）かつ 更新回数が 0 より大きいなら次のチェックを行う
        If CLng(Text_TinKeiNo.Text) <> 0 And CDbl(Text_KaiSu.Text) > 0 Then
            Dim DB_READ() As String                 '読込みデータ
            Dim Data_Ret As Integer                 '復帰データ数
            Dim SQLSTR As String = ""

            '次の更新回数の終了日を取得して、比較
            SQLSTR = "SELECT * FROM 賃貸契約ヘッダー情報 WHERE "
            ' Looks up the header row of the following renewal (Text_KaiSu + 1), so a contract on
            ' renewal 2 is checked against the row for renewal 3.
            SQLSTR = SQLSTR & "賃貸契約№ = " & CLng(Text_TinKeiNo.Text) & " AND "
            SQLSTR = SQLSTR & "更新回数 = " & CInt(Text_KaiSu.Text) + 1

            DB_READ = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SQLSTR, "賃貸契約ヘッダー情報", "")
            ' The read returns the record fields followed by a status entry in its last element,
            ' which holds "EOF" when no row matched and "ERR" on a read failure.
            Data_Ret = DB_READ.Length - 1
            ' With no following renewal or a read error the check is skipped and the period is
            ' accepted.
            If DB_READ(Data_Ret) <> "EOF" And DB_READ(Data_Ret) <> "ERR" Then
                ' To must be strictly earlier than that stored value; the same eight-digit string
                ' comparison is used, so an equal date also fails.
                If w_Kaikei_YM_T >= DB_READ(9) Then
                    Return False
                End If
            End If
        End If

        Return True

    End Function
#End Region

#Region "関連ファイルの作成及び更新"
    '関連ファイルの作成及び更新
    Private Function File_INS_UP_Proc()

        Dim w_DATE_F As Date
        Dim w_DATE_T As Date
        Dim w_MM_t As String
        Dim w_MM_f As String
        Dim w_YY_t As String
        Dim w_YY_f As String
        ' Running schedule number: it starts from SysCon_r(20), gains one per item in each
        ' processed month, and is written back to the control row at the end.
        Dim w_Nyuki_F As Double                 '入金予定№の退避
        Dim w_Nyuki_F_K As String               '表示月＝＞預り金処理月表示に両OK
        Dim w_Syoriyyyymm As String             '処理年月の退避
        Dim w_shohizei As Double                '消費税額の退避
        ' Data category per schedule month: 1 for the first pass of the date loop and 2 for every
        ' later pass.
        Dim w_kei_kousin_nyuki_mm As Double             '会計処理対象期間の月数のカウントアップ（３の時はカウントを2に変更）
        Dim w_Shohizei_temp As Double           '消費税額の一時退避
        Dim w_SQLSTR As String = ""
        Dim w_flg As String
        Dim w_zei_daisu_konkei As Double
        Dim w_syouhizei_gaku As Integer

        Dim w_Syoriyy_t As Double

        Dim Data_Ret As Integer = 0

        '契約金額の退避
        Dim DTHED_INS_STR(9) As String
        '入金予定情報書込用の金額
        Dim DT2_INS_STR As String

        w_Syoriyy_t = 0
        w_YY_f = ""
        w_MM_f = ""
        w_YY_t = ""
        w_MM_t = ""
        w_Nyuki_F = 0
        w_kei_kousin_nyuki_mm = 0
        w_Syoriyyyymm = ""
        w_Nyuki_F_K = ""

        'データベースＯＰＥＮ
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            Return False
        End If

        '賃貸契約ヘッダー情報更新  

        w_SQLSTR = ""
        ' Header row of the new contract: the contract number is SysCon_r(19), the renewal count
        ' is 0, the tax rate and rounding class are copied from SysCon_r(22) and SysCon_r(23), and
        ' the cancellation, settlement and update dates are set to "00000000".
        w_SQLSTR = "INSERT INTO 賃貸契約ヘッダー情報( "
        w_SQLSTR = w_SQLSTR & "賃貸契約№,"          '1
        w_SQLSTR = w_SQLSTR & "更新回数,"           '2
        w_SQLSTR = w_SQLSTR & "契約者№,"            '3
        w_SQLSTR = w_SQLSTR & "物件コード,"         '4
        w_SQLSTR = w_SQLSTR & "物件区分,"           '5
        w_SQLSTR = w_SQLSTR & "貸付区分,"           '6
        w_SQLSTR = w_SQLSTR & "契約№,"              '7
        w_SQLSTR = w_SQLSTR & "使用区分,"           '8
        w_SQLSTR = w_SQLSTR & "入金区分,"           '9
        w_SQLSTR = w_SQLSTR & "契約期間FROM,"       '10
        w_SQLSTR = w_SQLSTR & "契約期間TO,"         '11
        w_SQLSTR = w_SQLSTR & "入金口座番号,"       '12
        w_SQLSTR = w_SQLSTR & "預り金残高,"         '13
        w_SQLSTR = w_SQLSTR & "解約日,"             '14
        w_SQLSTR = w_SQLSTR & "精算日,"             '15
        w_SQLSTR = w_SQLSTR & "入金サイクル,"       '16
        w_SQLSTR = w_SQLSTR & "更新日,"             '17
        w_SQLSTR = w_SQLSTR & "精算金,"             '18
        w_SQLSTR = w_SQLSTR & "使用者,"             '19
        w_SQLSTR = w_SQLSTR & "ＵＰＤ日付,"         '20
        w_SQLSTR = w_SQLSTR & "ＵＰＤ時間,"         '21
        w_SQLSTR = w_SQLSTR & "消費税税率,"         '22
        w_SQLSTR = w_SQLSTR & "消費税区分,"         '23
        w_SQLSTR = w_SQLSTR & "消費税端数区分) "    '24
        w_SQLSTR = w_SQLSTR & "VALUES("
        w_SQLSTR = w_SQLSTR & SysCon_r(19) & ","          '1 賃貸契約№
        w_SQLSTR = w_SQLSTR & "0,"          '2 更新回数
        w_SQLSTR = w_SQLSTR & SqlNumber(Text_KeiYakuShyaNo.Text) & ","          '3 契約者№
        w_SQLSTR = w_SQLSTR & SqlNumber(Text_BuKenCD.Text) & ","          '4 物件コード
        w_SQLSTR = w_SQLSTR & SqlNumber(Text_BukenKbn.Text) & ","          '5 物件区分
        w_SQLSTR = w_SQLSTR & SqlNumber(Text_KashiKbn.Text) & ","          '6 貸付区分
        w_SQLSTR = w_SQLSTR & SqlNumber(Text_KeiYakuNo.Text) & ","          '7 契約№
        w_SQLSTR = w_SQLSTR & SqlNumber(Text_SiyouKbn.Text) & ","          '8 使用区分
        w_SQLSTR = w_SQLSTR & SqlNumber(Text_NyuKbn.Text) & ","          '9 入金区分
        ' The period strings are quoted as text here and split with Mid into year and month
        ' further down, so they are expected in yyyyMMdd form.
        w_SQLSTR = w_SQLSTR & "'" & F_Kik_YYYYMMDD & "',"          '10 契約期間FROM
        w_SQLSTR = w_SQLSTR & "'" & T_Kik_YYYYMMDD & "',"          '11 契約期間TO
        w_SQLSTR = w_SQLSTR & SqlNumber(Text_NyuKouza.Text) & ","          '12 入金口座番号
        w_SQLSTR = w_SQLSTR & "0,"          '13 預り金残高
        w_SQLSTR = w_SQLSTR & "'00000000',"          '14 解約日
        w_SQLSTR = w_SQLSTR & "'00000000',"          '15 精算日
        w_SQLSTR = w_SQLSTR & SqlNumber(Text_NyuSaikuru.Text) & ","          '16 入金サイクル
        w_SQLSTR = w_SQLSTR & "'00000000',"          '17 更新日
        w_SQLSTR = w_SQLSTR & "0,"          '18 精算金
        ' Free-text user name; doubling single quotes keeps a name like O'Neil from ending the SQL
        ' string early.
        w_SQLSTR = w_SQLSTR & "'" & Replace(Text_SiyouNM.Text, "'", "''") & "',"          '19 使用者
        w_SQLSTR = w_SQLSTR & "'" & UP_YMD & "',"          '20 更新日付
        w_SQLSTR = w_SQLSTR & "'" & UP_TIME & "',"          '21 更新時間
        w_SQLSTR = w_SQLSTR & SysCon_r(22) & ","          '22 消費税税率
        w_SQLSTR = w_SQLSTR & SqlNumber(Text_ZeiKbn.Text) & ","          '23 消費税区分
        w_SQLSTR = w_SQLSTR & SysCon_r(23) & ")"          '24 消費税端数区分

        If MltIO.DbIndxMltKouFuc(DB_KBN, w_SQLSTR) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ヘッダー情報)")
            Return False

        End If

        '契約用ディテール情報更新　使用するフィールドのみ更新（１行）
        DTHED_INS_STR(0) = 0
        ' Every slot starts as "0", so an empty amount box still puts a valid number into the
        ' detail and schedule SQL.
        DTHED_INS_STR(1) = 0
        DTHED_INS_STR(2) = 0
        DTHED_INS_STR(3) = 0
        DTHED_INS_STR(4) = 0
        DTHED_INS_STR(5) = 0
        DTHED_INS_STR(6) = 0
        DTHED_INS_STR(7) = 0
        DTHED_INS_STR(8) = 0
        DTHED_INS_STR(9) = 0

        If Text_Kin01.Text <> "" Then
            ' CDbl parses the box with the current culture and the Double is stored back as text,
            ' so "1000" stays "1000".
            DTHED_INS_STR(0) = CDbl(Text_Kin01.Text)
        End If
        If Text_Kin02.Text <> "" Then
            DTHED_INS_STR(1) = CDbl(Text_Kin02.Text)
        End If
        If Text_Kin03.Text <> "" Then
            DTHED_INS_STR(2) = CDbl(Text_Kin03.Text)
        End If
        If Text_Kin04.Text <> "" Then
            DTHED_INS_STR(3) = CDbl(Text_Kin04.Text)
        End If
        If Text_Kin05.Text <> "" Then
            DTHED_INS_STR(4) = CDbl(Text_Kin05.Text)
        End If
        If Text_Kin06.Text <> "" Then
            DTHED_INS_STR(5) = CDbl(Text_Kin06.Text)
        End If
        If Text_Kin07.Text <> "" Then
            DTHED_INS_STR(6) = CDbl(Text_Kin07.Text)
        End If
        If Text_Kin08.Text <> "" Then
            DTHED_INS_STR(7) = CDbl(Text_Kin08.Text)
        End If
        If Text_Kin09.Text <> "" Then
            DTHED_INS_STR(8) = CDbl(Text_Kin09.Text)
        End If
        If Text_kin10.Text <> "" Then
            DTHED_INS_STR(9) = CDbl(Text_kin10.Text)
        End If

        '賃貸契約下ディテール情報ファイルの更新
        Data_Ret = 0
        ' One detail row is written per KIN_NM entry until the first empty name, and the same
        ' index picks the code, amount, display position and the three output flags from their
        ' arrays.
        Do
            If KIN_NM(Data_Ret) = "" Then
                Exit Do
            End If
            w_SQLSTR = ""
            w_SQLSTR = "INSERT INTO 賃貸契約ディテール情報( "
            w_SQLSTR = w_SQLSTR & "賃貸契約№,"              '1
            w_SQLSTR = w_SQLSTR & "更新回数,"               '2
            w_SQLSTR = w_SQLSTR & "管理項目コード,"         '3
            w_SQLSTR = w_SQLSTR & "契約者№,"                '4
            w_SQLSTR = w_SQLSTR & "物件コード,"             '5
            w_SQLSTR = w_SQLSTR & "物件区分,"               '6
            w_SQLSTR = w_SQLSTR & "貸付区分,"               '7
            w_SQLSTR = w_SQLSTR & "契約№,"                  '8
            w_SQLSTR = w_SQLSTR & "管理項目名,"             '9
            w_SQLSTR = w_SQLSTR & "契約金額,"               '10
            w_SQLSTR = w_SQLSTR & "表示位置,"               '11
            w_SQLSTR = w_SQLSTR & "新規出力区分,"           '12
            w_SQLSTR = w_SQLSTR & "通常出力区分,"           '13
            w_SQLSTR = w_SQLSTR & "更新出力区分,"           '14
            w_SQLSTR = w_SQLSTR & "ＵＰＤ日付,"             '15
            w_SQLSTR = w_SQLSTR & "ＵＰＤ時間) "            '16
            w_SQLSTR = w_SQLSTR & "VALUES("
            w_SQLSTR = w_SQLSTR & SysCon_r(19) & ","          '1 賃貸契約№
            w_SQLSTR = w_SQLSTR & "0,"          '2 更新回数
            w_SQLSTR = w_SQLSTR & KIN_NM_CD(Data_Ret) & ","          '3 管理項目コード
            w_SQLSTR = w_SQLSTR & SqlNumber(Text_KeiYakuShyaNo.Text) & ","          '4 契約者№
            w_SQLSTR = w_SQLSTR & SqlNumber(Text_BuKenCD.Text) & ","          '5 物件コード
            w_SQLSTR = w_SQLSTR & SqlNumber(Text_BukenKbn.Text) & ","          '6 物件区分
            w_SQLSTR = w_SQLSTR & SqlNumber(Text_KashiKbn.Text) & ","          '7 貸付区分
            w_SQLSTR = w_SQLSTR & SqlNumber(Text_KeiYakuNo.Text) & ","          '8 契約№
            w_SQLSTR = w_SQLSTR & "'" & Replace(KIN_NM(Data_Ret), "'", "''") & "',"          '9 管理項目名
            ' Amount from the contract-amount array built above, unchanged by any tax handling,
            ' which only affects the schedule rows.
            w_SQLSTR = w_SQLSTR & DTHED_INS_STR(Data_Ret) & ","          '10 契約金額
            w_SQLSTR = w_SQLSTR & DT2_DSP_ITI(Data_Ret) & ","          '11 表示位置
            w_SQLSTR = w_SQLSTR & DT2_ADD_KBN(Data_Ret) & ","          '12 新規出力区分
            w_SQLSTR = w_SQLSTR & DT2_TUJ_KBN(Data_Ret) & ","          '13 通常出力区分
            w_SQLSTR = w_SQLSTR & DT2_KOU_KBN(Data_Ret) & ","          '14 更新出力区分
            w_SQLSTR = w_SQLSTR & "'" & UP_YMD & "',"                 '15 更新日付
            w_SQLSTR = w_SQLSTR & "'" & UP_TIME & "')"                '16 更新時間

            If MltIO.DbIndxMltKouFuc(DB_KBN, w_SQLSTR) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ディテール情報)")
                Return False
            End If
            Data_Ret = Data_Ret + 1
        Loop

        '入金予定情報の更新（契約期間FROMから最長の日付まで更新） 2０12/10/30
        Select Case Text_NyuKbn.Text        '２０１２／１／１７  月またぎ対応
            Case "1"
                ' Only the year and month of each period date are used; the day is replaced by the
                ' 1st.
                w_YY_f = Mid(F_Kik_YYYYMMDD, 1, 4)
                w_MM_f = Mid(F_Kik_YYYYMMDD, 5, 2)
                w_YY_t = Mid(T_Kik_YYYYMMDD, 1, 4)
                w_MM_t = Mid(T_Kik_YYYYMMDD, 5, 2)

                ' Case "1" starts one month earlier, on the first of the month, so a period of
                ' 20230415 to 20250331 runs from 2023-03-01 to 2025-02-01. w_YY_f and w_YY_t get
                ' the four-digit years, and w_MM_f and w_MM_t get the months.
                w_DATE_F = New Date(CInt(w_YY_f), CInt(w_MM_f), 1)
                w_DATE_F = w_DATE_F.AddMonths(-1)

                w_DATE_T = New Date(CInt(w_YY_t), CInt(w_MM_t), 1)
                w_DATE_T = w_DATE_T.AddMonths(-1)

            Case "2"
                ' Case "2" keeps the months as entered, so a period of 20230415 to 20250331 runs
                ' from 2023-03-01... that is, from 2023-04-01 to 2025-03-01.
                w_YY_f = Mid(F_Kik_YYYYMMDD, 1, 4)
                w_MM_f = Mid(F_Kik_YYYYMMDD, 5, 2)
                w_YY_t = Mid(T_Kik_YYYYMMDD, 1, 4)
                w_MM_t = Mid(T_Kik_YYYYMMDD, 5, 2)
                w_DATE_F = New Date(CInt(w_YY_f), CInt(w_MM_f), 1)

                w_DATE_T = New Date(CInt(w_YY_t), CInt(w_MM_t), 1)

        End Select

        w_kei_kousin_nyuki_mm = 0

        ' Schedule numbers continue from the value held in the control row.
        w_Nyuki_F = CDbl(SysCon_r(20))            '入金予定№
        ' The loop is inclusive of the end month, and each pass writes one row per item for one
        ' schedule date.
        Do While w_DATE_F <= w_DATE_T
            Data_Ret = 0


            w_kei_kousin_nyuki_mm = w_kei_kousin_nyuki_mm + 1
            '２０１８／５／１６　”３”回目対応
            If w_kei_kousin_nyuki_mm = 3 Then
                ' Reaching 3 is folded back to 2, so the counter never grows past 2 however many
                ' months follow.
                w_kei_kousin_nyuki_mm = 2
            End If


            ' Scheduled year-month as a six-digit string, for example "202303" for 2023-03-01.
            w_Syoriyyyymm = Mid(Format(w_DATE_F, "yyyyMMdd"), 1, 6)
            If Text_NyuKbn.Text = 1 Then
                ' For 入金区分 1 the processing month is the month after the shifted schedule date, so
                ' 2023-03-01 gets 処理月 202304 and 入金予定年月 202303; Mid keeps only the first six
                ' characters, the year and the month.
                w_Nyuki_F_K = Mid(Format(w_DATE_F.AddMonths(1), "yyyyMMDD"), 1, 6)
            Else
                w_Nyuki_F_K = Mid(Format(w_DATE_F, "yyyyMMdd"), 1, 6)
            End If

            ' Tax from the taxable items is summed per month, so the code-19 item carries only the
            ' tax of items listed before it in KIN_NM order.
            w_Shohizei_temp = 0
            Do While KIN_NM(Data_Ret) <> ""
                DT2_INS_STR = DTHED_INS_STR(Data_Ret)

                '更新用入金用ディテール情報のカウント有の1を0にする.
                w_flg = "ON"
                ' The first month uses the new-contract flag and later months the regular flag; a
                ' "0" flag turns the amount into "0" and blocks the insert, while the tax
                ' arithmetic still runs on that zero.
                If w_kei_kousin_nyuki_mm = 1 Then
                    If DT2_ADD_KBN(Data_Ret) = "0" Then
                        DT2_INS_STR = "0"
                        w_flg = ""
                    End If
                Else
                    If DT2_TUJ_KBN(Data_Ret) = "0" Then
                        DT2_INS_STR = "0"
                        w_flg = ""
                    End If
                End If
                '消費税法　会計年度２０１２／１／１７　更新月から対応
                If KIN_NM_CD(Data_Ret) <> "19" Then
                    ' Tax class "0", or item codes 6, 7 and 17, carry no tax: the net amount is
                    ' the whole amount rounded to an Integer.
                    If Text_ZeiKbn.Text = "0" Or KIN_NM_CD(Data_Ret) = "6" Or KIN_NM_CD(Data_Ret) = "7" Or KIN_NM_CD(Data_Ret) = "17" Then
                        w_syouhizei_gaku = CInt(CDbl(DT2_INS_STR))
                        w_shohizei = 0
                    ElseIf Text_ZeiKbn.Text = "1" Then      '外税
                        ' Treats the amount as tax-included and splits the tax out; with
                        ' SysCon_r(22) at 0.1 and SysCon_r(23) at 0, 11000 gives 11000 / 110 * 10
                        ' = 1000 tax and 10000 net, and SysCon_r(23) / 10 is added before Fix
                        ' truncates.
                        w_zei_daisu_konkei = DT2_INS_STR / ((CDbl(SysCon_r(22)) + 1) * 100) * (CDbl(SysCon_r(22)) * 100) + (CDbl(SysCon_r(23)) / 10)
                        w_shohizei = Fix(w_zei_daisu_konkei)
                        w_syouhizei_gaku = DT2_INS_STR - w_shohizei
                    Else                                    '内税
                        ' Adds tax on top of the amount; with a rate of 0.1 and a rounding class
                        ' of 0, 10000 gives 1000 tax, and the row amount becomes 11000 while the
                        ' net amount stays 10000.
                        w_zei_daisu_konkei = DT2_INS_STR * CDbl(SysCon_r(22)) + (CDbl(SysCon_r(23)) / 10)
                        w_shohizei = Fix(w_zei_daisu_konkei)
                        w_syouhizei_gaku = CInt(CDbl(DT2_INS_STR))
                        DT2_INS_STR = w_syouhizei_gaku + w_shohizei
                    End If
                    w_Shohizei_temp += w_shohizei
                Else
                    ' Item code 19 records the month's accumulated tax from the earlier items as
                    ' both its amount and its net amount, with its own tax set to zero.
                    w_syouhizei_gaku = w_Shohizei_temp
                    w_shohizei = 0
                    DT2_INS_STR = CInt(w_Shohizei_temp)
                End If
                '　　2019/03/04　2012/10/30はオーナー様通年より適用_処理年月が、オーナー様会計年月より小さいレコードは処理しない
                If w_Syoriyyyymm >= Ohner_Kaikei_ST Then
                    w_SQLSTR = ""
                    w_SQLSTR = "INSERT INTO 入金予定情報( "
                    w_SQLSTR = w_SQLSTR & "入金予定№,"                '1
                    w_SQLSTR = w_SQLSTR & "賃貸契約№,"                '2
                    w_SQLSTR = w_SQLSTR & "更新回数,"                 '3
                    w_SQLSTR = w_SQLSTR & "処理月,"                   '4
                    w_SQLSTR = w_SQLSTR & "管理項目コード,"           '5
                    w_SQLSTR = w_SQLSTR & "契約者№,"                  '6
                    w_SQLSTR = w_SQLSTR & "物件コード,"               '7
                    w_SQLSTR = w_SQLSTR & "物件区分,"                 '8
                    w_SQLSTR = w_SQLSTR & "貸付区分,"                 '9
                    w_SQLSTR = w_SQLSTR & "契約№,"                   '10
                    w_SQLSTR = w_SQLSTR & "管理項目名,"              '11
                    w_SQLSTR = w_SQLSTR & "入金予定金額,"            '12
                    w_SQLSTR = w_SQLSTR & "入金処理表示順番,"        '13
                    w_SQLSTR = w_SQLSTR & "入金予定年月,"            '14
                    w_SQLSTR = w_SQLSTR & "入金日,"                  '15
                    w_SQLSTR = w_SQLSTR & "入金口座,"                '16
                    w_SQLSTR = w_SQLSTR & "データ区分,"              '17
                    w_SQLSTR = w_SQLSTR & "預かり金,"                '18
                    w_SQLSTR = w_SQLSTR & "入金金額,"                '19
                    w_SQLSTR = w_SQLSTR & "入金完了区分,"            '20
                    w_SQLSTR = w_SQLSTR & "ＵＰＤ日付,"              '21
                    w_SQLSTR = w_SQLSTR & "ＵＰＤ時間, "               '22
                    w_SQLSTR = w_SQLSTR & "税抜き金額, "              '２３
                    w_SQLSTR = w_SQLSTR & "消費税金額, "              '２４
                    w_SQLSTR = w_SQLSTR & "消費税区分) "             '25
                    w_SQLSTR = w_SQLSTR & "VALUES("
                    w_SQLSTR = w_SQLSTR & CStr(w_Nyuki_F) & ","          '1 入金予定№
                    w_SQLSTR = w_SQLSTR & SysCon_r(19) & ","          '2 賃貸契約№
                    w_SQLSTR = w_SQLSTR & SqlNumber(Text_KaiSu.Text) & ","          '3 更新回数
                    ' 処理月 and 入金予定年月 are written unquoted, as numbers built from the six-digit
                    ' strings.
                    w_SQLSTR = w_SQLSTR & w_Nyuki_F_K & ","          '4 処理月
                    w_SQLSTR = w_SQLSTR & KIN_NM_CD(Data_Ret) & ","          '5 管理項目コード
                    w_SQLSTR = w_SQLSTR & SqlNumber(Text_KeiYakuShyaNo.Text) & ","          '6 契約者№
                    w_SQLSTR = w_SQLSTR & SqlNumber(Text_BuKenCD.Text) & ","          '7 物件コード
                    w_SQLSTR = w_SQLSTR & SqlNumber(Text_BukenKbn.Text) & ","          '8 物件区分
                    w_SQLSTR = w_SQLSTR & SqlNumber(Text_KashiKbn.Text) & ","          '9 貸付区分
                    w_SQLSTR = w_SQLSTR & SqlNumber(Text_KeiYakuNo.Text) & ","          '10 契約№
                    w_SQLSTR = w_SQLSTR & "'" & Replace(KIN_NM(Data_Ret), "'", "''") & "',"          '11 管理項目名
                    w_SQLSTR = w_SQLSTR & DT2_INS_STR & ","          '12 入金予定金額
                    w_SQLSTR = w_SQLSTR & DT2_DSP_NYK(Data_Ret) & ","          '13 入金処理表示順
                    w_SQLSTR = w_SQLSTR & w_Syoriyyyymm & ","          '14 入金予定年月
                    w_SQLSTR = w_SQLSTR & "'00000000',"          '15 入金日
                    w_SQLSTR = w_SQLSTR & SqlNumber(Text_NyuKouza.Text) & ","          '16 入金口座
                    ' Data category 1 or 2 from the pass counter above.
                    w_SQLSTR = w_SQLSTR & w_kei_kousin_nyuki_mm & ","          '17 データ区分
                    w_SQLSTR = w_SQLSTR & "0,"          '18 預かり金
                    w_SQLSTR = w_SQLSTR & "0,"          '19 入金金額
                    w_SQLSTR = w_SQLSTR & "0,"          '20 入金額完了区分
                    w_SQLSTR = w_SQLSTR & "'" & UP_YMD & "',"          '21 更新日付
                    w_SQLSTR = w_SQLSTR & "'" & UP_TIME & "',"          '22 更新時間
                    ' Format "#0" writes the integer with no grouping separators, so the value
                    ' stays a plain SQL number.
                    w_SQLSTR = w_SQLSTR & Format(w_syouhizei_gaku, "#0") & ","          '23 税抜き金額
                    w_SQLSTR = w_SQLSTR & Format(CInt(w_shohizei), "#0") & ","          '24 消費税金額
                    w_SQLSTR = w_SQLSTR & SqlNumber(Text_ZeiKbn.Text) & ")"          '25 消費税区分

                    ' The statement is built for every item but run only when the output flag
                    ' allowed it.
                    If w_flg = "ON" Then

                        If MltIO.DbIndxMltKouFuc(DB_KBN, w_SQLSTR) = False Then
                            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                            Return False
                        End If
                    End If

                    '入金予定№をカウントアップ
                    w_Nyuki_F = w_Nyuki_F + 1
                End If
                Data_Ret = Data_Ret + 1
            Loop

            ' Steps the schedule date by the payment-cycle months; a cycle of 3 from 2023-03-01
            ' gives 2023-06-01, then 2023-09-01.
            w_DATE_F = w_DATE_F.AddMonths(CInt(Text_NyuSaikuru.Text))

        Loop

        '物件テーブル更新
        '空室年月日

        w_SQLSTR = ""
        w_SQLSTR = w_SQLSTR & "UPDATE 物件デｨテール１情報 SET "
        ' Sets the vacancy date of the rented unit to the contract end date; the unit is matched
        ' on property code, lending class and contract number.
        w_SQLSTR = w_SQLSTR & " 空室年月日 = " & T_Kik_YYYYMMDD & " "
        w_SQLSTR = w_SQLSTR & " WHERE "
        w_SQLSTR = w_SQLSTR & " 物件コード = " & SqlNumber(Text_BuKenCD.Text) & " AND "
        w_SQLSTR = w_SQLSTR & " 貸付区分 = " & SqlNumber(Text_KashiKbn.Text) & " AND "
        w_SQLSTR = w_SQLSTR & " 契約№ = " & SqlNumber(Text_KeiYakuNo.Text)

        If MltIO.DbIndxMltKouFuc(DB_KBN, w_SQLSTR) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(物件デｨテール１情報)")
            Return False
        End If

        ' Runs only when 使用区分 is "1" and both stored contractor address lines are empty, so an
        ' address the contractor already has is never overwritten.
        If Text_SiyouKbn.Text = "1" And Keiyaku_Jyusyo1 = "" And Keiyaku_Jyusyo2 = "" Then
            '個人の場合、契約者の住所を物件の住所に更新する
            w_SQLSTR = ""
            w_SQLSTR = w_SQLSTR & "UPDATE 契約者情報 SET "
            w_SQLSTR = w_SQLSTR & " 郵便番号 = '" & Replace(Buken_YubinNO, "'", "''") & "',"
            w_SQLSTR = w_SQLSTR & " 住所１ = '" & Replace(Buken_Jyusyo1, "'", "''") & "',"
            w_SQLSTR = w_SQLSTR & " 住所２ = '" & Replace(Buken_Jyusyo2, "'", "''") & "'"
            w_SQLSTR = w_SQLSTR & " WHERE "
            w_SQLSTR = w_SQLSTR & " 契約者№ = " & SqlNumber(Text_KeiYakuShyaNo.Text)

            If MltIO.DbIndxMltKouFuc(DB_KBN, w_SQLSTR) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(契約者情報)")
                Return False
            End If
        End If

        'システムコントロールファイルの更新
        w_Syoriyy_t = SysCon_r(19)
        ' The control row receives the contract number used here plus one.
        w_Syoriyy_t = w_Syoriyy_t + 1

        w_SQLSTR = ""
        w_SQLSTR = w_SQLSTR & "UPDATE システムコントロール情報 SET "
        w_SQLSTR = w_SQLSTR & " 賃貸契約№ = " & w_Syoriyy_t & ", "
        ' w_Nyuki_F is already one past the last number consumed in the schedule loop, so it is
        ' stored as the next free schedule number.
        w_SQLSTR = w_SQLSTR & " 入金予定№ = " & w_Nyuki_F & " "
        w_SQLSTR = w_SQLSTR & " WHERE "
        ' All counters live in the single control row whose ＫＥＹ is 1.
        w_SQLSTR = w_SQLSTR & " ＫＥＹ = 1"

        If MltIO.DbIndxMltKouFuc(DB_KBN, w_SQLSTR) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
            Return False

        End If

        'データベースＣＬＯＳＥ
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Return False
        End If

        '成功
        Return True
    End Function

    '数値入力をSQLの数値リテラルに変換する（数値でない場合は空文字）
    Private Function SqlNumber(ByVal value As String) As String
        Dim w_num As Decimal
        ' The Float style accepts leading and trailing spaces, a sign, a decimal point and an
        ' exponent, but no thousands separator: " 12 " becomes "12", "1e3" becomes "1000" and
        ' "1,000" returns "".
        If Decimal.TryParse(value, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, w_num) Then
            ' The invariant culture always writes a period as the decimal mark, whatever the
            ' machine's regional settings are.
            Return w_num.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        ' On text that is not a number the empty string is inserted as is, leaving that value slot
        ' in the SQL empty.
        Return ""
    End Function
#End Region

End Class
