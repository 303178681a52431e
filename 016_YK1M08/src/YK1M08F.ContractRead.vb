' Loads a rental contract header record and its amount items from the database into the form, and
' formats the contract and accounting periods as era-style date labels. TinKeyHed_tbl_read and
' TinKeyHed_tbl_read1 look up a header, either by rental contract number and renewal count or by
' contract, property and lending keys. They copy its fields into the key text boxes, then run the
' other table reads in a fixed order, so those reads query with the freshly loaded keys.
' BukenDT2_tbl_read and TinKeyDtl_tbl_read both refill the ten amount name labels, the amount
' boxes and the shared KIN_NM, KIN_NM_CD and DT2_* arrays, so whichever runs last decides what the
' amount rows show. Every text-box key is embedded in the SQL through SqlNumber, and every read
' treats an "EOF" or "ERR" in the last element of the returned array as the end-of-data or failure
' signal.
Option Explicit On
Partial Public Class YK1M08F
    Inherits System.Windows.Forms.Form

    '******************************************************************************
    '機能：物件ディテール2テーブル読込処理
    '返り：なし
    '******************************************************************************
    Private Sub BukenDT2_tbl_read()
        Dim All_User_r() As String          'ユーザーＣＤデータ
        Dim DT2_KMK_CNT As Integer
        Dim DT2_CLR As Integer = 0
        Dim DT2_CNT As Long
        Dim KeyBuf As String
        All_User_r = New String(9) {}
        DT2_CNT = 0

        ' Builds the query for the second property-detail rows of one property, lending class and
        ' contract. Ordering by display position makes the rows fill slots 0, 1, 2 and so on in
        ' on-screen order. A key box that does not parse as a number becomes NULL, and under
        ' standard SQL an equality with NULL matches no row.
        KeyBuf = "SELECT * FROM 物件デｨテール２情報 WHERE 物件コード = " & SqlNumber(Text_BuKenCD.Text)
        KeyBuf = KeyBuf & " AND " & "貸付区分 = " & SqlNumber(Text_KashiKbn.Text)
        KeyBuf = KeyBuf & " AND " & "契約№ = " & SqlNumber(Text_KeiYakuNo.Text)
        KeyBuf = KeyBuf & " ORDER BY 物件コード,貸付区分,契約№,表示位置"
        'MltRead.vb 1=DbKbn 2=ファイル名
        All_User_r = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, KeyBuf, "物件デｨテール２情報")

        ' The status slot index is the last index of the array returned by the open call; the same
        ' index is then used to test each fetched row for "EOF" or "ERR".
        DT2_KMK_CNT = All_User_r.Length - 1
        '金額の背景色を初期化する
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

        ' Resets slots 0 to 9 of the shared name, code and flag arrays, so names left over from an
        ' earlier read cannot reappear in slots this read leaves unfilled. Flags go back to "0"
        ' and names to empty text.
        While DT2_CLR <> 10
            KIN_NM(DT2_CLR) = ""
            KIN_NM_CD(DT2_CLR) = ""
            DT2_ADD_KBN(DT2_CLR) = "0"
            DT2_TUJ_KBN(DT2_CLR) = "0"
            DT2_KOU_KBN(DT2_CLR) = "0"
            DT2_CLR = DT2_CLR + 1
        End While

        ' The open call's result decides whether any row exists. If its status slot already holds
        ' "EOF" or "ERR", nothing is loaded and focus returns to the contract number box.
        If All_User_r(DT2_KMK_CNT) <> "EOF" And All_User_r(DT2_KMK_CNT) <> "ERR" Then

            ' Each pass fetches the next row. The check right after the fetch exits before the
            ' returned status array is copied, so an end marker is never stored in the slot
            ' arrays.
            While Not (All_User_r(DT2_KMK_CNT) = "EOF" Or All_User_r(DT2_KMK_CNT) = "ERR")
                'MltRead.vb 1=DbKbn
                All_User_r = MltRead.DbIndxMltReadFuc(DB_KBN)

                If All_User_r(DT2_KMK_CNT) = "EOF" Or All_User_r(DT2_KMK_CNT) = "ERR" Then
                    Exit While
                End If


                ' DT2_CNT counts rows from 0 in query order, so the third fetched row fills slot 2
                ' and appears beside the third amount box.
                KIN_NM(DT2_CNT) = All_User_r(6)             '金額名称
                KIN_NM_CD(DT2_CNT) = All_User_r(5)          '金額名称コード
                DT2_DSP_ITI(DT2_CNT) = All_User_r(4)        '表示位置
                DT2_ADD_KBN(DT2_CNT) = All_User_r(8)        '加算区分
                DT2_TUJ_KBN(DT2_CNT) = All_User_r(9)        '通常反映区分
                DT2_KOU_KBN(DT2_CNT) = All_User_r(10)       '更新反映区分
                DT2_CNT = DT2_CNT + 1
            End While


            ' Labels are filled after the loop, so a slot with no row shows the empty string set
            ' by the reset loop.
            Labe_KinNM01.Text = KIN_NM(0)            '金額名称
            Labe_KinNM02.Text = KIN_NM(1)            '金額名称
            Labe_KinNM03.Text = KIN_NM(2)            '金額名称
            Labe_KinNM04.Text = KIN_NM(3)            '金額名称
            Labe_KinNM05.Text = KIN_NM(4)            '金額名称
            Labe_KinNM06.Text = KIN_NM(5)            '金額名称
            Labe_KinNM07.Text = KIN_NM(6)            '金額名称
            Labe_KinNM08.Text = KIN_NM(7)            '金額名称
            Labe_KinNM09.Text = KIN_NM(8)            '金額名称
            Labe_KinNM10.Text = KIN_NM(9)            '金額名称

            '金額項目が存在する時
            If Labe_KinNM01.Text <> "" Then
                ' A non-empty name marks a live amount item, so its box turns white and becomes
                ' editable. Boxes whose label stays empty keep the disabled state set before the
                ' read.
                Text_Kin01.BackColor = System.Drawing.Color.White
                Text_Kin01.Enabled = True
            End If
            If Labe_KinNM02.Text <> "" Then
                Text_Kin02.BackColor = System.Drawing.Color.White
                Text_Kin02.Enabled = True
            End If
            If Labe_KinNM03.Text <> "" Then
                Text_Kin03.BackColor = System.Drawing.Color.White
                Text_Kin03.Enabled = True
            End If
            If Labe_KinNM04.Text <> "" Then
                Text_Kin04.BackColor = System.Drawing.Color.White
                Text_Kin04.Enabled = True
            End If
            If Labe_KinNM05.Text <> "" Then
                Text_Kin05.BackColor = System.Drawing.Color.White
                Text_Kin05.Enabled = True
            End If
            If Labe_KinNM06.Text <> "" Then
                Text_Kin06.BackColor = System.Drawing.Color.White
                Text_Kin06.Enabled = True
            End If
            If Labe_KinNM07.Text <> "" Then
                Text_Kin07.BackColor = System.Drawing.Color.White
                Text_Kin07.Enabled = True
            End If
            If Labe_KinNM08.Text <> "" Then
                Text_Kin08.BackColor = System.Drawing.Color.White
                Text_Kin08.Enabled = True
            End If
            If Labe_KinNM09.Text <> "" Then
                Text_Kin09.BackColor = System.Drawing.Color.White
                Text_Kin09.Enabled = True
            End If
            If Labe_KinNM10.Text <> "" Then
                Text_kin10.BackColor = System.Drawing.Color.White
                Text_kin10.Enabled = True
            End If
        Else
            Text_KeiYakuNo.Focus()
        End If
    End Sub
    '******************************************************************************
    '機能：賃貸契約ヘッダー情報テーブル読込処理
    '返り：なし
    '******************************************************************************
    Private Sub TinKeyHed_tbl_read()
        Dim Start_yy As String = ""
        Dim Start_mm As String = ""
        Dim start_dd As String = ""
        Dim Start_Wareki As String = ""
        Dim End_yy As String = ""
        Dim End_mm As String = ""
        Dim End_dd As String = ""
        Dim End_Wareki As String = ""

        Dim MST_RD As String
        Dim All_User_r() As String
        Dim MST_COUNT As Integer

        ' Finds the header for the rental contract number and renewal count in the key boxes,
        ' limited to contracts whose end date is later than Ohnar_r(8). That limit is a quoted
        ' string comparison, which orders the same as the dates when both sides are
        ' eight-character YYYYMMDD values.
        MST_RD = "SELECT * FROM 賃貸契約ヘッダー情報 "
        MST_RD = MST_RD + " WHERE 賃貸契約№ = " & SqlNumber(Text_TinKeiNo.Text) & " AND "
        MST_RD = MST_RD + " 更新回数 = " & SqlNumber(Text_KaiSu.Text) & " AND "
        MST_RD = MST_RD + " 契約期間TO > '" & Ohnar_r(8) & "' "
        'MstRead.vb 1=DbKbn 2=DbSet 3=検索キー 4=ファイル名

        All_User_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, MST_RD, "賃貸契約ヘッダー情報", "賃貸契約ヘッダー情報は存在しません。")
        MST_COUNT = All_User_r.Length - 1

        ' Any status other than "EOF" or "ERR" means a header was found. Otherwise the screen is
        ' left as it is and focus returns to the renewal count box.
        If All_User_r(MST_COUNT) <> "EOF" And All_User_r(MST_COUNT) <> "ERR" Then

            '値格納       
            Text_TinKeiNo.Text = Format(CDbl(All_User_r(0)), "00000000") '賃貸契約№
            ' Numeric keys are re-padded to fixed widths before display; for example, a stored
            ' contract number 12345 becomes "00012345" and a renewal count of 3 becomes "03".
            ' These boxes are the keys that BukenDT2_tbl_read and the other chained reads query
            ' with.
            Text_KaiSu.Text = Format(CInt(All_User_r(1)), "00")          '更新回数
            Text_KeiYakuShyaNo.Text = Format(CLng(All_User_r(2)), "000000") '契約者№
            Text_BuKenCD.Text = Format(CLng(All_User_r(3)), "000000")       '物件コード
            Text_BukenKbn.Text = All_User_r(4)                              '物件区分
            Text_KashiKbn.Text = All_User_r(5)                              '貸付区分
            Text_KeiYakuNo.Text = Format(CLng(All_User_r(6)), "000000")     '契約№

            Label_Siyousya.Text = All_User_r(18)

            ' Columns 9 and 10 are split as YYYYMMDD, with characters 1-4, 5-6 and 7-8 giving
            ' year, month and day. The year is reduced by Kei_Seiyy and padded to two digits; for
            ' "20240315" with an offset of 2018, the parts are "06", "03" and "15".
            Start_yy = Format(CInt(Mid(All_User_r(9), 1, 4) - Kei_Seiyy), "00")       '開始日を和暦変換
            Start_mm = Mid(All_User_r(9), 5, 2)
            start_dd = Mid(All_User_r(9), 7, 2)

            End_yy = Format(CInt(Mid(All_User_r(10), 1, 4) - Kei_Seiyy), "00")           '終了日を和暦変換
            End_mm = Mid(All_User_r(10), 5, 2)
            End_dd = Mid(All_User_r(10), 7, 2)
            ' The contract end date is kept unconverted, in YYYYMMDD form, in the form-level
            ' Keiyaku_To_YYYYMMDD.
            Keiyaku_To_YYYYMMDD = All_User_r(10)
            Label_Keiyaku_Kikan.Text = Wareki_NM & " " & Start_yy & " 年 " & Start_mm & " 月 " & start_dd & " 日　～　 " & Wareki_NM & " " & End_yy & " 年 " & End_mm & " 月 " & End_dd & " 日"

            '読込データと契約期間FROMの比較をする。（YYYYMMDDに統一して）
            '大なら読込データを採用
            If Ohnar_r(8) > All_User_r(9) Then
            Else
                ' Together with the later check, this puts the later of the contract start and
                ' Ohnar_r(8) into the accounting-start labels. This branch runs when Ohnar_r(8) is
                ' not after the contract start, for example "20240401" against "20240701"; equal
                ' dates also land here. These assignments must run before Start_yy is overwritten
                ' below.
                Label_Kaikei_YY.Text = Start_yy     '開始日を和暦変換
                Label_Kaikei_MM.Text = Start_mm
                Label_Kaikei_DD.Text = start_dd
            End If
            '上画面会計期間からの表示(会計開始日に表示)
            Start_yy = Format(CInt(Mid(Ohnar_r(8), 1, 4) - Kei_Seiyy), "00")       '開始日を和暦変換
            Start_mm = Mid(Ohnar_r(8), 5, 2)
            start_dd = Mid(Ohnar_r(8), 7, 2)

            End_yy = Format(CInt(Mid(Ohnar_r(9), 1, 4) - Kei_Seiyy), "00")           '終了日を和暦変換
            End_mm = Mid(Ohnar_r(9), 5, 2)
            End_dd = Mid(Ohnar_r(9), 7, 2)
            Label_Kaikei_Kikan.Text = Wareki_NM & " " & Start_yy & " 年 " & Start_mm & " 月 " & start_dd & " 日　～　 " & Wareki_NM & " " & End_yy & " 年 " & End_mm & " 月 " & End_dd & " 日"

            ' Column 12 is shown with thousands separators; for example, 1234567 becomes
            ' "1,234,567".
            Text_Zenki_Azukari.Text = Format(CDbl(All_User_r(12)), "#,##0")       '前期預かり額
            Label_Kaikei_Wareki.Text = Wareki_NM      '和暦名称
            Label_Wareki.Text = Wareki_NM             '和暦名称

            '読込データと上画面の会計開始日の比較をする。
            '大なら読込データを採用
            If Ohnar_r(8) > All_User_r(9) Then
                ' This is the opposite case of the earlier check. When Ohnar_r(8) is later than
                ' the contract start, for example "20240401" against "20230601", the labels take
                ' the accounting start just computed from Ohnar_r(8).
                Label_Kaikei_YY.Text = Start_yy     '開始日を和暦変換
                Label_Kaikei_MM.Text = Start_mm
                Label_Kaikei_DD.Text = start_dd
            End If
            '金額の背景色を初期化する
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


            '契約情報テーブルをよみこむ
            Keiyaku_tbl_read()
            '物件ヘッダーテーブルをよみこむ
            BukenHed_tbl_read()
            '物件ディテール1テーブルをよみこむ
            BukenDT1_tbl_read()
            '物件ディテール2テーブルをよみこむ
            BukenDT2_tbl_read()
            '家賃収入テーブルをよみこむ
            YatinSyunyu_tbl_read()

            ' Grd_Dsp_No is set to 6 after the chained reads; TinKeyHed_tbl_read1 does not assign
            ' it.
            Grd_Dsp_No = 6


            Text_Zenki_Azukari.Focus()
        Else
            Text_KaiSu.Focus()
        End If
    End Sub
    '******************************************************************************
    '機能：賃貸契約ヘッダー情報テーブル読込処理
    '返り：なし
    '******************************************************************************
    Private Sub TinKeyHed_tbl_read1()
        Dim Start_yy As String = ""
        Dim Start_mm As String = ""
        Dim start_dd As String = ""
        Dim Start_Wareki As String = ""
        Dim End_yy As String = ""
        Dim End_mm As String = ""
        Dim End_dd As String = ""
        Dim End_Wareki As String = ""
        Dim MST_RD As String
        Dim All_User_r() As String
        Dim MST_COUNT As Integer
        '終了日 > 読込または前回処理と比較をする。

        MST_RD = "SELECT * FROM 賃貸契約ヘッダー情報 "
        ' Looks up the header by contract number, property code, property class and lending class
        ' instead of by rental contract number, again limited to end dates after Ohnar_r(8).
        ' Candidates are ordered by contract start, and an empty message text is passed to the
        ' read. Because the found row rewrites Text_TinKeiNo and Text_KaiSu, this variant fills in
        ' the rental contract number and renewal count from the other keys.
        MST_RD = MST_RD + " WHERE 契約№ = " & SqlNumber(Text_KeiYakuNo.Text) & " AND "
        MST_RD = MST_RD + " 物件コード = " & SqlNumber(Text_BuKenCD.Text) & " AND "
        MST_RD = MST_RD + " 物件区分 = " & SqlNumber(Text_BukenKbn.Text) & " AND "
        MST_RD = MST_RD + " 貸付区分 = " & SqlNumber(Text_KashiKbn.Text) & " AND "
        MST_RD = MST_RD + " 契約期間TO > '" & Ohnar_r(8) & "' "
        MST_RD = MST_RD + " ORDER BY 契約期間FROM"
        'MstRead.vb 1=DbKbn 2=DbSet 3=検索キー 4=ファイル名
        All_User_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, MST_RD, "賃貸契約ヘッダー情報", "")
        MST_COUNT = All_User_r.Length - 1

        If All_User_r(MST_COUNT) <> "EOF" And All_User_r(MST_COUNT) <> "ERR" Then

            '値格納       
            Text_TinKeiNo.Text = Format(CDbl(All_User_r(0)), "00000000") '賃貸契約№
            Text_KaiSu.Text = Format(CInt(All_User_r(1)), "00")          '更新回数
            Text_KeiYakuShyaNo.Text = Format(CLng(All_User_r(2)), "000000") '契約者№
            Text_BuKenCD.Text = Format(CLng(All_User_r(3)), "000000")       '物件コード
            Text_BukenKbn.Text = All_User_r(4)                              '物件区分
            Text_KashiKbn.Text = All_User_r(5)                              '貸付区分
            Text_KeiYakuNo.Text = Format(CLng(All_User_r(6)), "000000")     '契約№

            Label_Siyousya.Text = All_User_r(18)

            ' The same YYYYMMDD split and year offset are used as in TinKeyHed_tbl_read, and the
            ' label text is built in the same layout.
            Start_yy = Format(CInt(Mid(All_User_r(9), 1, 4) - Kei_Seiyy), "00")       '開始日を和暦変換
            Start_mm = Mid(All_User_r(9), 5, 2)
            start_dd = Mid(All_User_r(9), 7, 2)

            End_yy = Format(CInt(Mid(All_User_r(10), 1, 4) - Kei_Seiyy), "00")           '終了日を和暦変換
            End_mm = Mid(All_User_r(10), 5, 2)
            End_dd = Mid(All_User_r(10), 7, 2)
            Keiyaku_To_YYYYMMDD = All_User_r(10)
            Label_Keiyaku_Kikan.Text = Wareki_NM & " " & Start_yy & " 年 " & Start_mm & " 月 " & start_dd & " 日　～　 " & Wareki_NM & " " & End_yy & " 年 " & End_mm & " 月 " & End_dd & " 日"

            '上画面会計期間からの表示(会計開始日に表示)
            Start_yy = Format(CInt(Mid(Ohnar_r(8), 1, 4) - Kei_Seiyy), "00")       '開始日を和暦変換
            Start_mm = Mid(Ohnar_r(8), 5, 2)
            start_dd = Mid(Ohnar_r(8), 7, 2)

            End_yy = Format(CInt(Mid(Ohnar_r(9), 1, 4) - Kei_Seiyy), "00")           '終了日を和暦変換
            End_mm = Mid(Ohnar_r(9), 5, 2)
            End_dd = Mid(Ohnar_r(9), 7, 2)
            Label_Kaikei_Kikan.Text = Wareki_NM & " " & Start_yy & " 年 " & Start_mm & " 月 " & start_dd & " 日　～　 " & Wareki_NM & " " & End_yy & " 年 " & End_mm & " 月 " & End_dd & " 日"
            Text_Zenki_Azukari.Text = Format(CDbl(All_User_r(12)), "#,##0")       '前期預かり額
            Label_Kaikei_Wareki.Text = Wareki_NM      '和暦名称
            Label_Wareki.Text = Wareki_NM             '和暦名称

            ' Unlike TinKeyHed_tbl_read, no comparison with the contract start is made here. On
            ' success, the accounting-start labels take the Ohnar_r(8) date computed just above.
            Label_Kaikei_YY.Text = Start_yy     '開始日を和暦変換
            Label_Kaikei_MM.Text = Start_mm
            Label_Kaikei_DD.Text = start_dd
            '金額の背景色を初期化する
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


            '契約情報テーブルをよみこむ
            Keiyaku_tbl_read()
            '物件ヘッダーテーブルをよみこむ
            BukenHed_tbl_read()
            '物件ディテール1テーブルをよみこむ
            BukenDT1_tbl_read()
            '物件ディテール2テーブルをよみこむ
            BukenDT2_tbl_read()
            '家賃収入テーブルをよみこむ
            YatinSyunyu_tbl_read()

            Text_Zenki_Azukari.Focus()
        Else
            ' No qualifying header or a read error: the period labels, the income total, the date
            ' boxes and all ten amount names and values are cleared. The key boxes keep what was
            ' typed, focus is not moved, and the Enabled state of the amount boxes is left as it
            ' was.
            Label_Keiyaku_Kikan.Text = ""
            Label_Kaikei_Kikan.Text = ""
            Label_Syunyu_Goukei.Text = ""
            Label_Kaikei_Wareki.Text = ""
            Label_Kaikei_YY.Text = ""
            Label_Kaikei_MM.Text = ""
            Label_Kaikei_DD.Text = ""
            Text_YY.Text = ""
            Text_MM.Text = ""
            Text_DD.Text = ""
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

        End If
    End Sub
    '******************************************************************************
    '機能：賃貸契約ディテール情報テーブル読込処理
    '返り：なし
    '******************************************************************************
    Private Sub TinKeyDtl_tbl_read()
        Dim All_User_r() As String          'ユーザーＣＤデータ
        Dim DT1_KMK_CNT As Integer
        Dim DT1_CNT As Long
        ' Holds the formatted amount for each of the ten slots until the matching name label is
        ' known to be non-empty.
        Dim Kin_Buf(9) As String            '金額合計格納
        Dim KeyBuf As String
        DT1_CNT = 0

        ' Reads the rental-contract detail rows for the rental contract number and renewal count.
        ' The rows are ordered like the property detail, so slot order follows display position
        ' within each property, lending class and contract.
        KeyBuf = "SELECT * FROM 賃貸契約ディテール情報 "
        KeyBuf = KeyBuf & " WHERE 賃貸契約№ = " & SqlNumber(Text_TinKeiNo.Text) & " AND "
        KeyBuf = KeyBuf & " 更新回数 = " & SqlNumber(Text_KaiSu.Text)
        KeyBuf = KeyBuf & " ORDER BY 物件コード,貸付区分,契約№,表示位置"
        'MltRead.vb 1=DbKbn 2=ファイル名
        All_User_r = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, KeyBuf, "賃貸契約ディテール情報")

        DT1_KMK_CNT = All_User_r.Length - 1
        '金額の背景色を初期化する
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

        ' Names and codes are reset here, but the DT2_* flag arrays are not. Slots this read does
        ' not fill keep whatever an earlier read stored in them.
        KIN_NM(0) = ""
        KIN_NM(1) = ""
        KIN_NM(2) = ""
        KIN_NM(3) = ""
        KIN_NM(4) = ""
        KIN_NM(5) = ""
        KIN_NM(6) = ""
        KIN_NM(7) = ""
        KIN_NM(8) = ""
        KIN_NM(9) = ""
        KIN_NM_CD(0) = ""
        KIN_NM_CD(1) = ""
        KIN_NM_CD(2) = ""
        KIN_NM_CD(3) = ""
        KIN_NM_CD(4) = ""
        KIN_NM_CD(5) = ""
        KIN_NM_CD(6) = ""
        KIN_NM_CD(7) = ""
        KIN_NM_CD(8) = ""
        KIN_NM_CD(9) = ""
        ' Same open-then-fetch pattern as BukenDT2_tbl_read. The status slot index comes from the
        ' open call, and each fetch is checked before its values are stored.
        If All_User_r(DT1_KMK_CNT) <> "EOF" And All_User_r(DT1_KMK_CNT) <> "ERR" Then

            While Not (All_User_r(DT1_KMK_CNT) = "EOF" Or All_User_r(DT1_KMK_CNT) = "ERR")
                'MltRead.vb 1=DbKbn
                All_User_r = MltRead.DbIndxMltReadFuc(DB_KBN)

                If All_User_r(DT1_KMK_CNT) = "EOF" Or All_User_r(DT1_KMK_CNT) = "ERR" Then
                    Exit While
                End If


                ' The column layout differs from the property detail: name in 8, code in 2,
                ' display position in 10, flags in 11 to 13 and amount in 9. The values still go
                ' into the same shared DT2_* arrays that BukenDT2_tbl_read fills.
                KIN_NM(DT1_CNT) = All_User_r(8)                                                 '金額名称
                KIN_NM_CD(DT1_CNT) = All_User_r(2)                                              '金額名称コード
                DT2_DSP_ITI(DT1_CNT) = All_User_r(10)
                DT2_ADD_KBN(DT1_CNT) = All_User_r(11)
                DT2_TUJ_KBN(DT1_CNT) = All_User_r(12)
                DT2_KOU_KBN(DT1_CNT) = All_User_r(13)
                ' Amounts are formatted as they are read; for example, "250000" becomes "250,000".
                ' Formatting happens here because the target box is decided only after all rows
                ' are in.
                Kin_Buf(DT1_CNT) = Format(CDbl(All_User_r(9)), "#,##0")                         '金額
                DT1_CNT = DT1_CNT + 1
            End While


            Labe_KinNM01.Text = KIN_NM(0)            '金額名称
            Labe_KinNM02.Text = KIN_NM(1)            '金額名称
            Labe_KinNM03.Text = KIN_NM(2)            '金額名称
            Labe_KinNM04.Text = KIN_NM(3)            '金額名称
            Labe_KinNM05.Text = KIN_NM(4)            '金額名称
            Labe_KinNM06.Text = KIN_NM(5)            '金額名称
            Labe_KinNM07.Text = KIN_NM(6)            '金額名称
            Labe_KinNM08.Text = KIN_NM(7)            '金額名称
            Labe_KinNM09.Text = KIN_NM(8)            '金額名称
            Labe_KinNM10.Text = KIN_NM(9)            '金額名称

            '金額項目が存在する時
            If Labe_KinNM01.Text <> "" Then
                ' The stored amount is shown only for slots that have a name. A slot with an
                ' amount but an empty name stays blank and disabled.
                Text_Kin01.Text = Kin_Buf(0)                                      '金額
                Text_Kin01.BackColor = System.Drawing.Color.White
                Text_Kin01.Enabled = True
            End If
            If Labe_KinNM02.Text <> "" Then
                Text_Kin02.Text = Kin_Buf(1)                                      '金額
                Text_Kin02.BackColor = System.Drawing.Color.White
                Text_Kin02.Enabled = True
            End If
            If Labe_KinNM03.Text <> "" Then
                Text_Kin03.Text = Kin_Buf(2)                                      '金額
                Text_Kin03.BackColor = System.Drawing.Color.White
                Text_Kin03.Enabled = True
            End If
            If Labe_KinNM04.Text <> "" Then
                Text_Kin04.Text = Kin_Buf(3)                                      '金額
                Text_Kin04.BackColor = System.Drawing.Color.White
                Text_Kin04.Enabled = True
            End If
            If Labe_KinNM05.Text <> "" Then
                Text_Kin05.Text = Kin_Buf(4)                                      '金額
                Text_Kin05.BackColor = System.Drawing.Color.White
                Text_Kin05.Enabled = True
            End If
            If Labe_KinNM06.Text <> "" Then
                Text_Kin06.Text = Kin_Buf(5)                                      '金額
                Text_Kin06.BackColor = System.Drawing.Color.White
                Text_Kin06.Enabled = True
            End If
            If Labe_KinNM07.Text <> "" Then
                Text_Kin07.Text = Kin_Buf(6)                                      '金額
                Text_Kin07.BackColor = System.Drawing.Color.White
                Text_Kin07.Enabled = True
            End If
            If Labe_KinNM08.Text <> "" Then
                Text_Kin08.Text = Kin_Buf(7)                                      '金額
                Text_Kin08.BackColor = System.Drawing.Color.White
                Text_Kin08.Enabled = True
            End If
            If Labe_KinNM09.Text <> "" Then
                Text_Kin09.Text = Kin_Buf(8)                                      '金額
                Text_Kin09.BackColor = System.Drawing.Color.White
                Text_Kin09.Enabled = True
            End If
            If Labe_KinNM10.Text <> "" Then
                Text_kin10.Text = Kin_Buf(9)                                      '金額
                Text_kin10.BackColor = System.Drawing.Color.White
                Text_kin10.Enabled = True
            End If

        End If
    End Sub
    '******************************************************************************
    '機能：数値項目を検索条件用の数値リテラルに変換する
    '返り：数値リテラル（数値でない時は NULL）
    '******************************************************************************
    Private Function SqlNumber(ByVal value As String) As String
        Dim num As Decimal
        ' Trims the input and parses it with the invariant culture and NumberStyles.Number, which
        ' accepts a sign, thousands separators and a decimal point. For example, " 000123 " gives
        ' "123", "1,234" gives "1234", and "12.50" keeps its scale as "12.50". Nothing, empty text
        ' or non-numeric text returns the word NULL, so the query receives either a plain numeric
        ' literal or NULL, never the raw box text.
        If value IsNot Nothing AndAlso Decimal.TryParse(value.Trim(), System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, num) Then
            Return num.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "NULL"
    End Function
End Class
