' Loads a rental contract header from the database into this form and fills the dependent
' displays. Coded values become Japanese names, stored dates become two-digit-year, month and day
' fields, and amounts get thousands separators. TinKeyHed_tbl_read fills the header text boxes
' first, then calls the other readers, which build their queries from those same boxes, so the
' order of the calls matters. The property detail readers share the form-level arrays KIN_NM,
' KIN_NM_CD and the DT2_ arrays, indexed by row position. Numeric keys in the queries go through
' SqlNumLiteral, and each read result is judged by whether its last element is "EOF" or "ERR".
Option Strict Off
Option Explicit On

Partial Public Class YK1M07F
    Inherits System.Windows.Forms.Form

    '****************************************************
    '*　　物件内訳テーブル
    '****************************************************

    '****************************************************
    '*　　物件オプション選択テーブル
    '****************************************************

    '****************************************************
    '*　　システム日付
    '****************************************************

    '****************************************************
    '*　　和暦変数宣言
    '****************************************************

    '****************************************************
    '*　　金額名称＆コード配列変数宣言
    '****************************************************

    '****************************************************
    '*　　物件明細テーブル配列変数宣言
    '****************************************************

    '****************************************************
    '*　　物件内訳情報読込み
    '****************************************************
    Private Sub BukenDT2_tbl_read()

        ' i counts the ten array slots during the reset, x indexes the status element of the
        ' detail read results, and j does the same for the master lookup.
        Dim i As Integer        'カウンタ
        Dim x As Integer
        Dim j As Integer

        '-----------
        '初期設定
        '-----------
        Dim Kin_FR(9) As String     '金額フォーマット
        Dim Tbl_NO() As String
        Dim TblAF_NO() As String
        Dim db_dataB As String
        Dim db_dataA As String
        ' buken_cou is the slot for the next detail row, so the Nth row read lands in slot N-1 of
        ' every shared array.
        Dim buken_cou As Long = 0
        Dim db_dataH As String

        '--------------------------
        '物件オプション選択テーブルの読込み
        '--------------------------
        '物件キーセット
        db_dataB = "SELECT * FROM 物件デｨテール２情報 WHERE 物件コード = " & SqlNumLiteral(Text_BuKenCD.Text)
        db_dataB = db_dataB & " AND 貸付区分 = " & SqlNumLiteral(Text_KashiKbn.Text)
        db_dataB = db_dataB & " AND 契約№ = " & SqlNumLiteral(Text_KeiYakuNo.Text)
        ' Ordering by 表示位置 last puts the lowest display position in slot 0, which is why slot N
        ' feeds the (N+1)th label and amount box below.
        db_dataB = db_dataB & " ORDER BY 物件コード,貸付区分,契約№,表示位置"

        ' Only the status at the end of this open result is used; the first data row comes from
        ' the first DbIndxMltReadFuc call in the loop, and x, fixed here, is reused to find the
        ' status in every later read.
        TblAF_NO = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, db_dataB, "物件デｨテール２情報")
        '行数を取得する
        x = TblAF_NO.Length - 1

        '-------------------------
        '項目内容の初期化（金額項目）
        '-------------------------
        Text_Kin01.Enabled = False
        Text_Kin02.Enabled = False
        Text_Kin03.Enabled = False
        Text_Kin04.Enabled = False
        Text_Kin05.Enabled = False
        Text_Kin06.Enabled = False
        Text_Kin07.Enabled = False
        Text_Kin08.Enabled = False
        Text_Kin09.Enabled = False
        Text_kin10.Enabled = False


        ' Labels and boxes are cleared so slots without a detail row show nothing; a box is
        ' re-enabled below only when its label ends up non-empty.
        Labe_KinNM01.Text = ""
        Labe_KinNM02.Text = ""
        Labe_KinNM03.Text = ""
        Labe_KinNM04.Text = ""
        Labe_KinNM05.Text = ""
        Labe_KinNM06.Text = ""
        Labe_KinNM07.Text = ""
        Labe_KinNM08.Text = ""
        Labe_KinNM09.Text = ""
        Labe_KinNM10.Text = ""
        Text_Kin01.Text = ""
        Text_Kin02.Text = ""
        Text_Kin03.Text = ""
        Text_Kin04.Text = ""
        Text_Kin05.Text = ""
        Text_Kin06.Text = ""
        Text_Kin07.Text = ""
        Text_Kin08.Text = ""
        Text_Kin09.Text = ""
        Text_kin10.Text = ""

        '-------------------------
        '項目内容の初期化（金額配列）
        '-------------------------
        Do Until i = 10      '編集項目数分以上

            ' i starts at 0, the default for an Integer, so slots 0 to 9 are reset; the flag and
            ' position arrays get "0" rather than an empty string.
            KIN_NM(i) = ""
            KIN_NM_CD(i) = ""

            DT2_ADD_KBN(i) = "0"
            DT2_TUJ_KBN(i) = "0"
            DT2_KOU_KBN(i) = "0"
            DT2_DSP_ITI(i) = "0"
            DT2_DSP_NYK(i) = "0"
            i = i + 1           'インクリメントカウンタ
        Loop

        ' The row loop indexes slots with buken_cou, not i.
        i = 0

        ' An "EOF" or "ERR" status from the open means there are no rows to read, and the Else
        ' branch moves focus to the contract number box instead.
        If (TblAF_NO(x) <> "EOF") And (TblAF_NO(x) <> "ERR") Then
            ' The exit normally happens through the status test right after each read, so this
            ' loop condition is only a second guard.
            Do Until TblAF_NO(x) = "EOF" Or TblAF_NO(x) = "ERR"
                '関数呼出
                TblAF_NO = MltRead.DbIndxMltReadFuc(DB_KBN)
                ' The status is tested before any field is copied, so the final call that reports
                ' end or error stores nothing and does not advance buken_cou.
                If TblAF_NO(x) = "EOF" Or TblAF_NO(x) = "ERR" Then Exit Do
                ' Fields by position: 6 is the name shown on the label, 5 the management item
                ' code, 4 the display position, and 8 to 10 three flags copied as text.
                KIN_NM(buken_cou) = TblAF_NO(6)
                KIN_NM_CD(buken_cou) = TblAF_NO(5)
                DT2_DSP_ITI(buken_cou) = TblAF_NO(4)
                DT2_ADD_KBN(buken_cou) = TblAF_NO(8)
                DT2_TUJ_KBN(buken_cou) = TblAF_NO(9)
                DT2_KOU_KBN(buken_cou) = TblAF_NO(10)

                ' Field 7 must be numeric for CDbl; for example 1234567 becomes "1,234,567" and 0
                ' becomes "0". Kin_FR has slots 0 to 9, so ten rows fill it.
                Kin_FR(buken_cou) = Format$(CDbl(TblAF_NO(7)), "#,##0")

                '-----------------
                '管理項目情報検索
                '-----------------
                db_dataH = "SELECT * FROM 管理項目情報 WHERE 管理項目コード = " & SqlNumLiteral(TblAF_NO(5))

                ' The master is looked up once per detail row by the code from field 5, with an
                ' empty last argument where BukenDT21_tbl_read passes a not-found message.
                Tbl_NO = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, db_dataH, "管理項目情報", "")

                j = Tbl_NO.Length - 1

                ' When the master row exists its field 5 becomes DT2_DSP_NYK; otherwise the detail
                ' row's display position from field 4 is used, so a row that was read never leaves
                ' this slot at "0".
                If (Tbl_NO(j) <> "EOF") And (Tbl_NO(j) <> "ERR") Then

                    DT2_DSP_NYK(buken_cou) = Tbl_NO(5)

                Else
                    DT2_DSP_NYK(buken_cou) = TblAF_NO(4)
                End If

                buken_cou = buken_cou + 1

            Loop

            ' Slot N's name goes to label N+1, so rows appear on screen in display-position order.
            Labe_KinNM01.Text = KIN_NM(0)
            Labe_KinNM02.Text = KIN_NM(1)
            Labe_KinNM03.Text = KIN_NM(2)
            Labe_KinNM04.Text = KIN_NM(3)
            Labe_KinNM05.Text = KIN_NM(4)
            Labe_KinNM06.Text = KIN_NM(5)
            Labe_KinNM07.Text = KIN_NM(6)
            Labe_KinNM08.Text = KIN_NM(7)
            Labe_KinNM09.Text = KIN_NM(8)
            Labe_KinNM10.Text = KIN_NM(9)

            ' A box gets its formatted amount, a white background and input only when its label
            ' got a non-empty name; a row with an empty name field leaves its box disabled and
            ' blank.
            If Labe_KinNM01.Text <> "" Then
                Text_Kin01.Text = Kin_FR(0)
                Text_Kin01.BackColor = Color.White
                Text_Kin01.Enabled = True
            End If
            If Labe_KinNM02.Text <> "" Then
                Text_Kin02.Text = Kin_FR(1)
                Text_Kin02.BackColor = Color.White
                Text_Kin02.Enabled = True
            End If
            If Labe_KinNM03.Text <> "" Then
                Text_Kin03.Text = Kin_FR(2)
                Text_Kin03.BackColor = Color.White
                Text_Kin03.Enabled = True
            End If
            If Labe_KinNM04.Text <> "" Then
                Text_Kin04.Text = Kin_FR(3)
                Text_Kin04.BackColor = Color.White
                Text_Kin04.Enabled = True
            End If
            If Labe_KinNM05.Text <> "" Then
                Text_Kin05.Text = Kin_FR(4)
                Text_Kin05.BackColor = Color.White
                Text_Kin05.Enabled = True
            End If
            If Labe_KinNM06.Text <> "" Then
                Text_Kin06.Text = Kin_FR(5)
                Text_Kin06.BackColor = Color.White
                Text_Kin06.Enabled = True
            End If
            If Labe_KinNM07.Text <> "" Then
                Text_Kin07.Text = Kin_FR(6)
                Text_Kin07.BackColor = Color.White
                Text_Kin07.Enabled = True
            End If
            If Labe_KinNM08.Text <> "" Then
                Text_Kin08.Text = Kin_FR(7)
                Text_Kin08.BackColor = Color.White
                Text_Kin08.Enabled = True
            End If
            If Labe_KinNM09.Text <> "" Then
                Text_Kin09.Text = Kin_FR(8)
                Text_Kin09.BackColor = Color.White
                Text_Kin09.Enabled = True
            End If
            If Labe_KinNM10.Text <> "" Then
                Text_kin10.Text = Kin_FR(9)
                Text_kin10.BackColor = Color.White
                Text_kin10.Enabled = True
            End If

        Else
            Text_KeiYakuNo.Focus()
        End If      '物件オブション選ＥＯＦ判断

    End Sub

    '****************************************************
    '*　　物件内訳情報読込み
    '****************************************************
    Private Sub BukenDT21_tbl_read()

        ' Runs the same detail query and fills the same shared arrays as BukenDT2_tbl_read, but
        ' sets no label or amount box text afterwards, so the labels and boxes it clears stay
        ' blank and disabled when it returns.
        Dim i As Integer        'カウンタ
        Dim x As Integer
        Dim j As Integer

        '-----------
        '初期設定
        '-----------
        Dim Kin_FR(9) As String     '金額フォーマット
        Dim Tbl_NO() As String
        Dim TblAF_NO() As String
        Dim db_dataB As String
        Dim db_dataA As String
        Dim buken_cou As Long = 0
        Dim db_dataH As String

        '--------------------------
        '物件オプション選択テーブルの読込み
        '--------------------------
        '物件キーセット
        db_dataB = "SELECT * FROM 物件デｨテール２情報 WHERE 物件コード = " & SqlNumLiteral(Text_BuKenCD.Text)
        db_dataB = db_dataB & " AND 貸付区分 = " & SqlNumLiteral(Text_KashiKbn.Text)
        db_dataB = db_dataB & " AND 契約№ = " & SqlNumLiteral(Text_KeiYakuNo.Text)
        db_dataB = db_dataB & " ORDER BY 物件コード,貸付区分,契約№,表示位置"

        TblAF_NO = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, db_dataB, "物件デｨテール２情報")
        '行数を取得する
        x = TblAF_NO.Length - 1

        '-------------------------
        '項目内容の初期化（金額項目）
        '-------------------------
        Text_Kin01.Enabled = False
        Text_Kin02.Enabled = False
        Text_Kin03.Enabled = False
        Text_Kin04.Enabled = False
        Text_Kin05.Enabled = False
        Text_Kin06.Enabled = False
        Text_Kin07.Enabled = False
        Text_Kin08.Enabled = False
        Text_Kin09.Enabled = False
        Text_kin10.Enabled = False


        Labe_KinNM01.Text = ""
        Labe_KinNM02.Text = ""
        Labe_KinNM03.Text = ""
        Labe_KinNM04.Text = ""
        Labe_KinNM05.Text = ""
        Labe_KinNM06.Text = ""
        Labe_KinNM07.Text = ""
        Labe_KinNM08.Text = ""
        Labe_KinNM09.Text = ""
        Labe_KinNM10.Text = ""
        Text_Kin01.Text = ""
        Text_Kin02.Text = ""
        Text_Kin03.Text = ""
        Text_Kin04.Text = ""
        Text_Kin05.Text = ""
        Text_Kin06.Text = ""
        Text_Kin07.Text = ""
        Text_Kin08.Text = ""
        Text_Kin09.Text = ""
        Text_kin10.Text = ""

        '-------------------------
        '項目内容の初期化（金額配列）
        '-------------------------
        Do Until i = 10      '編集項目数分以上

            ' Only the name, code and three flag arrays are reset here; DT2_DSP_ITI and
            ' DT2_DSP_NYK keep earlier values in slots beyond the rows read.
            KIN_NM(i) = ""
            KIN_NM_CD(i) = ""

            DT2_ADD_KBN(i) = "0"
            DT2_TUJ_KBN(i) = "0"
            DT2_KOU_KBN(i) = "0"
            i = i + 1           'インクリメントカウンタ
        Loop

        i = 0

        ' A missing or failed open skips the row loop with no focus change, unlike
        ' BukenDT2_tbl_read.
        If (TblAF_NO(x) <> "EOF") And (TblAF_NO(x) <> "ERR") Then
            Do Until TblAF_NO(x) = "EOF" Or TblAF_NO(x) = "ERR"
                '関数呼出
                TblAF_NO = MltRead.DbIndxMltReadFuc(DB_KBN)
                If TblAF_NO(x) = "EOF" Or TblAF_NO(x) = "ERR" Then Exit Do
                KIN_NM(buken_cou) = TblAF_NO(6)
                KIN_NM_CD(buken_cou) = TblAF_NO(5)
                DT2_DSP_ITI(buken_cou) = TblAF_NO(4)
                DT2_ADD_KBN(buken_cou) = TblAF_NO(8)
                DT2_TUJ_KBN(buken_cou) = TblAF_NO(9)
                DT2_KOU_KBN(buken_cou) = TblAF_NO(10)

                '-----------------
                '管理項目情報検索
                '-----------------
                db_dataH = "SELECT * FROM 管理項目情報 WHERE 管理項目コード = " & SqlNumLiteral(TblAF_NO(5))
                db_dataH = db_dataH & " ORDER BY 管理項目コード"

                Tbl_NO = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, db_dataH, "管理項目情報", "管理項目情報は存在しません。")

                j = Tbl_NO.Length - 1

                If (Tbl_NO(j) <> "EOF") And (Tbl_NO(j) <> "ERR") Then

                    ' Same rule as in BukenDT2_tbl_read: the master's field 5 when found,
                    ' otherwise the detail row's display position.
                    DT2_DSP_NYK(buken_cou) = Tbl_NO(5)

                Else
                    DT2_DSP_NYK(buken_cou) = TblAF_NO(4)
                End If

                buken_cou = buken_cou + 1

            Loop

        End If      '物件オブション選ＥＯＦ判断

    End Sub

    '****************************************************
    '*　　入金口座情報読込み
    '****************************************************
    Private Sub NyuKouza_tbl_read()

        Dim i As Integer

        Dim NyuKouza_tbl As String      '入金口座情報 テーブル抽出変数

        '変数定義
        Dim Tbl_Buki() As String
        Dim TblAF_Buki() As String


        ' The account number comes from Text_NyuKouza, which TinKeyHed_tbl_read fills from header
        ' field 11 before calling this.
        NyuKouza_tbl = "SELECT * FROM 入金口座情報 WHERE 入金口座番号 = " & SqlNumLiteral(Text_NyuKouza.Text)

        TblAF_Buki = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, NyuKouza_tbl, "入金口座情報", "入金口座情報は存在しません。")

        '行数を取得する
        i = TblAF_Buki.Length - 1

        ' When found, field 1 of the account row becomes the name label; on "EOF" or "ERR" the
        ' label keeps its earlier text and focus returns to the account box.
        If (TblAF_Buki(i) <> "EOF") And (TblAF_Buki(i) <> "ERR") Then

            Labe_NyuKouzaNm.Text = TblAF_Buki(1)
        Else

            Text_NyuKouza.Focus()
        End If

    End Sub

    '****************************************************
    '*　　賃貸契約ヘッダー情報入力値チェック
    '****************************************************
    Private Sub TinKeyHed_tbl_read()

        ' Each year, month and day trio holds digits cut from a stored date string: characters 1
        ' to 4, 5 to 6 and 7 to 8.
        Dim Wareki_YY As String = ""
        Dim Wareki_MM As String = ""
        Dim Wareki_DD As String = ""

        Dim Wareki_YY1 As String = ""
        Dim Wareki_MM1 As String = ""
        Dim Wareki_DD1 As String = ""

        Dim Wareki_YY2 As String = ""
        Dim Wareki_MM2 As String = ""
        Dim Wareki_DD2 As String = ""


        '-----------------------------
        '賃貸契約ヘッダー情報 抽出設定
        '-----------------------------
        Dim TinKey_NM As String      '賃貸契約ヘッダー情報 テーブル抽出変数

        '-----------
        '初期設定
        '-----------
        Dim x As Integer
        Dim Tbl_TinKey_NM() As String
        Dim TblAF_TinKey_NM() As String


        TinKey_NM = "SELECT * FROM 賃貸契約ヘッダー情報 "
        ' The header is matched on contract number and renewal count, and only while its 契約期間TO is
        ' later than Ohnar_r(11), which is inserted as a quoted literal without SqlNumLiteral.
        TinKey_NM = TinKey_NM & " WHERE 賃貸契約№ = " & SqlNumLiteral(Text_TinKeiNo.Text) & " AND "
        TinKey_NM = TinKey_NM & " 更新回数 = " & SqlNumLiteral(Text_KaiSu.Text) & " AND "
        TinKey_NM = TinKey_NM & " 契約期間TO > '" & Ohnar_r(11) & "' "

        TblAF_TinKey_NM = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, TinKey_NM, "賃貸契約ヘッダー情報", "賃貸契約ヘッダー情報は存在しません。")

        x = TblAF_TinKey_NM.Length - 1

        ' When nothing is found or the read fails, focus goes to the renewal count box and every
        ' other field keeps its earlier value.
        If (TblAF_TinKey_NM(x) <> "EOF") And (TblAF_TinKey_NM(x) <> "ERR") Then

            ' Key fields are zero padded for display: contract number 123 becomes "00000123",
            ' renewal count 3 becomes "03", and a six-digit code 45 becomes "000045". These boxes
            ' are the keys the later readers query with.
            Text_TinKeiNo.Text = Format(CDbl(TblAF_TinKey_NM(0)), "00000000")
            Text_KaiSu.Text = Format(CInt(TblAF_TinKey_NM(1)), "00")
            Text_KeiYakuShyaNo.Text = Format(CLng(TblAF_TinKey_NM(2)), "000000")
            Text_BuKenCD.Text = Format(CLng(TblAF_TinKey_NM(3)), "000000")
            Text_BukenKbn.Text = TblAF_TinKey_NM(4)
            Text_KashiKbn.Text = TblAF_TinKey_NM(5)
            Text_KeiYakuNo.Text = Format(CLng(TblAF_TinKey_NM(6)), "000000")
            Text_SiyouKbn.Text = TblAF_TinKey_NM(7)
            Text_ZeiKbn.Text = TblAF_TinKey_NM(22)

            '-----------------------------
            '日付の分割
            '-----------------------------
            Wareki_YY1 = Mid$(TblAF_TinKey_NM(9), 1, 4)
            Wareki_MM1 = Mid$(TblAF_TinKey_NM(9), 5, 2)
            Wareki_DD1 = Mid$(TblAF_TinKey_NM(9), 7, 2)

            Wareki_YY2 = Mid$(TblAF_TinKey_NM(10), 1, 4)
            Wareki_MM2 = Mid$(TblAF_TinKey_NM(10), 5, 2)
            Wareki_DD2 = Mid$(TblAF_TinKey_NM(10), 7, 2)

            '-----------------------------
            '日付の変換
            '-----------------------------
            Text_YY_f.Text = Format(CInt(Wareki_YY1) - Kei_Seiyy, "00")
            Text_MM_f.Text = Wareki_MM1
            Text_DD_f.Text = Wareki_DD1

            Text_YY_t.Text = Format(CInt(Wareki_YY2) - Kei_Seiyy, "00")
            Text_MM_t.Text = Wareki_MM2
            Text_DD_t.Text = Wareki_DD2
            Text_NyuKbn.Text = TblAF_TinKey_NM(8)
            Text_NyuKouza.Text = TblAF_TinKey_NM(11)
            ' Two-digit formatting lets the string cases "01" to "12" below match; a stored 3
            ' becomes "03".
            Text_NyuSaikuru.Text = Format(CInt(TblAF_TinKey_NM(15)), "00")

            ' Field 12 is shown with thousands separators and the 円 suffix, for example 50000 as
            ' "50,000円".
            Labe_ZenYokin.Text = Format(CDbl(TblAF_TinKey_NM(12)), "#,##0") & "円"

            '================
            '契約解約日
            '================

            If Val(TblAF_TinKey_NM(13)) <> 0 Then

                ' Val gives 0 for a zero or non-numeric leading value, so the label is blank when
                ' no cancellation date is stored; otherwise it reads Wareki_NM, the two-digit year
                ' with 年, the month with 月 and the day with 日.
                Wareki_YY = Mid$(TblAF_TinKey_NM(13), 1, 4)
                Wareki_YY = Format(CInt(Wareki_YY) - Kei_Seiyy, "00")
                Wareki_MM = Mid$(TblAF_TinKey_NM(13), 5, 2)
                Wareki_DD = Mid$(TblAF_TinKey_NM(13), 7, 2)

                Labe_KaiYakuDD.Text = Wareki_NM & Wareki_YY & "年" & Wareki_MM & "月" & Wareki_DD & "日"
            Else
                Labe_KaiYakuDD.Text = ""
            End If

            '================
            '精算日付
            '================

            If Val(TblAF_TinKey_NM(14)) <> 0 Then

                ' The settlement date follows the same rule as the cancellation date above.
                Wareki_YY = Mid$(TblAF_TinKey_NM(14), 1, 4)
                Wareki_YY = Format(CInt(Wareki_YY) - Kei_Seiyy, "00")
                Wareki_MM = Mid$(TblAF_TinKey_NM(14), 5, 2)
                Wareki_DD = Mid$(TblAF_TinKey_NM(14), 7, 2)

                Labe_SeisanDD.Text = Wareki_NM & Wareki_YY & "年" & Wareki_MM & "月" & Wareki_DD & "日"
            Else
                Labe_SeisanDD.Text = ""
            End If


            ' The update date in field 19 has no zero check, so it is converted and shown whenever
            ' a header is found.
            Wareki_YY = Mid$(TblAF_TinKey_NM(19), 1, 4)
            Wareki_YY = Format(CInt(Wareki_YY) - Kei_Seiyy, "00")
            Wareki_MM = Mid$(TblAF_TinKey_NM(19), 5, 2)
            Wareki_DD = Mid$(TblAF_TinKey_NM(19), 7, 2)

            Labe_UpdDD.Text = Wareki_NM & Wareki_YY & "年" & Wareki_MM & "月" & Wareki_DD & "日"

            Keiyaku_tbl_read()

            Labe_BukenKbnNm.Text = ""


            '物件面項目色の設定
            Select Case Text_BukenKbn.Text

                ' With Option Strict Off the text is compared numerically with these integer
                ' cases, so "1" and "01" both match Case 1. For kinds 2 to 4 the lending category
                ' is forced to "0" and locked, and that value is what BukenHed_tbl_read and the
                ' detail readers then query with.
                Case 1                      '建物
                    Labe_BukenKbnNm.Text = "建物"
                    Text_KashiKbn.Enabled = True

                Case 2                      '駐車場
                    Labe_BukenKbnNm.Text = "駐車場"
                    Text_KashiKbn.Enabled = False
                    Labe_KasiKbnNm.Text = ""
                    Text_KashiKbn.Text = "0"

                Case 3                      '土地
                    Labe_BukenKbnNm.Text = "土地"
                    Text_KashiKbn.Enabled = False
                    Labe_KasiKbnNm.Text = ""
                    Text_KashiKbn.Text = "0"

                Case 4                      'その他
                    Labe_BukenKbnNm.Text = "その他"
                    Text_KashiKbn.Enabled = False
                    Labe_KasiKbnNm.Text = ""
                    Text_KashiKbn.Text = "0"

            End Select

            ' BukenHed_tbl_read runs here, after any forcing of the lending category, and once
            ' more after the lending label is set below.
            BukenHed_tbl_read()

            ' The lending label follows the final lending category; any value other than 1 or 2,
            ' including a forced "0", leaves it blank.
            Labe_KasiKbnNm.Text = ""

            '物件面項目色の設定
            Select Case Text_KashiKbn.Text

                Case 1                      '部屋
                    Labe_KasiKbnNm.Text = "部屋"

                Case 2                      '駐車場
                    Labe_KasiKbnNm.Text = "駐車場"

            End Select

            BukenHed_tbl_read()

            ' Each label is cleared just before its Select, so a code with no matching case leaves
            ' it blank; the same holds for the tax, payment and cycle labels.
            Labe_SiyouKbnNm.Text = ""

            '用途区分項目色の設定
            Select Case Text_SiyouKbn.Text

                Case 1                                          '住宅用表示
                    Labe_SiyouKbnNm.Text = "住宅用"

                Case 2                                  '駐車場表示
                    Labe_SiyouKbnNm.Text = "駐車場"

                Case 3                                  '店舗・事務所
                    Labe_SiyouKbnNm.Text = "店舗・事務所"

                Case 4                                  'その他
                    Labe_SiyouKbnNm.Text = "その他"

                Case 5                                  '店舗併用住宅
                    Labe_SiyouKbnNm.Text = "店舗併用住宅"

                Case 6                                  '住宅用以外
                    Labe_SiyouKbnNm.Text = "住宅用以外"

            End Select


            Label_ZeiKbn.Text = ""

            '消費税区分項目色の設定
            Select Case Text_ZeiKbn.Text

                ' Zero has its own case here, unlike the other category selects.
                Case 0
                    Label_ZeiKbn.Text = "消費税無し"
                Case 1                      '内税
                    Label_ZeiKbn.Text = "内税"
                Case 2                      '外税
                    Label_ZeiKbn.Text = "外税"

            End Select

            '賃貸区分項目色の設定
            Labe_NyuKbnNm.Text = ""
            Select Case Text_NyuKbn.Text

                Case 1                                  '前家賃
                    Labe_NyuKbnNm.Text = "前家賃"

                Case 2                                  '当月家賃
                    Labe_NyuKbnNm.Text = "当月家賃"


            End Select

            Labe_NyuSaiNm.Text = ""

            '再入居支払い サイクル区分項目色の設定
            Select Case Text_NyuSaikuru.Text

                Case "01"                                        '１ヶ月周期
                    Labe_NyuSaiNm.Text = "毎月払い"

                Case "02"                                  '２ヶ月周期
                    Labe_NyuSaiNm.Text = "２ヶ月毎払い"

                Case "03"                                  '３ヶ月周期
                    Labe_NyuSaiNm.Text = "３ヶ月毎払い"

                Case "04"                                  '４ヶ月周期
                    Labe_NyuSaiNm.Text = "４ヶ月毎払い"

                Case "05"                                        '５ヶ月周期
                    Labe_NyuSaiNm.Text = "５ヶ月毎払い"

                Case "06"                                  '６ヶ月周期
                    Labe_NyuSaiNm.Text = "６ヶ月毎払い"

                Case "07"                                  '７ヶ月周期
                    Labe_NyuSaiNm.Text = "７ヶ月毎払い"

                Case "08"                                  '８ヶ月周期
                    Labe_NyuSaiNm.Text = "８ヶ月毎払い"

                Case "09"                                        '９ヶ月周期
                    Labe_NyuSaiNm.Text = "９ヶ月毎払い"

                Case "10"                                  '１０ヶ月周期
                    Labe_NyuSaiNm.Text = "１０ヶ月毎払い"

                Case "11"                                  '１１ヶ月周期
                    Labe_NyuSaiNm.Text = "１１ヶ月毎払い"

                Case "12"                                        '１年周期
                    Labe_NyuSaiNm.Text = "１年毎払い"

            End Select


            ' The detail readers run only after every key box is filled, since they build their
            ' queries from Text_BuKenCD, Text_KashiKbn and Text_KeiYakuNo as set above.
            BukenDT1_tbl_read()

            BukenDT21_tbl_read()
            TinKeyDtl_tbl_read()

            '入金口座情報読込み呼出し
            NyuKouza_tbl_read()

            ' A successful load leaves focus on the usage category box.
            Text_SiyouKbn.Focus()

        Else
            Text_KaiSu.Focus()
        End If

    End Sub

    '****************************************************
    '*　　数値項目のSQLリテラル変換
    '****************************************************
    Private Function SqlNumLiteral(ByVal value As String) As String
        ' The Integer style allows surrounding spaces and a leading sign, and AllowDecimalPoint
        ' adds one decimal point, which with the invariant culture is always a period.
        Dim num As Decimal
        If Decimal.TryParse(value, System.Globalization.NumberStyles.Integer Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, num) Then
            ' The parsed value is printed back without leading zeros or spaces: " 00123 " yields
            ' 123, while "12.50" keeps its scale as 12.50.
            Return num.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        ' Text that fails the parse, such as "1,234" or letters, gives NULL, so a condition such
        ' as 物件コード = NULL matches no row under standard SQL comparison rules.
        Return "NULL"
    End Function

End Class
