Partial Public Class YK1I05F
    Inherits System.Windows.Forms.Form

#Region "独自関数"

    ''' <summary>
    ''' 賃貸契約ヘッダー情報を読み込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TinKeyHed_tbl_read()

        ' Reads the header row for Tintai_Keiyaku_No and Kousin_Kaisu and shows it on screen. It
        ' then proposes the next contract period: it starts the day after the stored end date and
        ' runs SV_KeiYaku_yy years from the first of the start month. Finally it calls the detail
        ' and property readers, so the screen is only fully filled when a header row is found.
        Dim Dst_YY As String
        Dim Dst_MM As String
        Dim Dst_DD As String
        Dim Dst_YY_1 As String
        Dim Dst_MM_1 As String
        Dim Dst_DD_1 As String
        Dim Dis_YMD As String
        Dim Dis_Hed As System.DateTime
        Dim Dis_YMD_t As System.DateTime
        Dim Seikyu_mm As String
        Dim Seikyu_yy As String

        Seikyu_mm = ""
        Seikyu_yy = ""

        Dst_YY = ""
        Dst_MM = ""
        Dst_DD = ""
        Dst_YY_1 = ""
        Dst_MM_1 = ""
        Dst_DD_1 = ""

        Dim Dst_YY_t As String
        Dim Dst_MM_t As String
        Dim Dst_DD_t As String

        Dst_YY_t = ""
        Dst_MM_t = ""
        Dst_DD_t = ""

        Dim Dst_YY_f As String
        Dim Dst_MM_f As String
        Dim Dst_DD_f As String

        Dst_YY_f = ""
        Dst_MM_f = ""
        Dst_DD_f = ""

        Dis_YMD = ""

        Dim Read_Cnt As Integer

        Dim SQLtxt As String

        '賃貸契約ヘッダー情報からデータを読み直す
        SQLtxt = "SELECT * FROM 賃貸契約ヘッダー情報 "
        ' Both keys pass through ToSqlNumber, so a blank or non-numeric key becomes NULL; the
        ' comparison `= NULL` matches no row, and the read ends in the EOF/ERR branch.
        SQLtxt = SQLtxt & " WHERE 賃貸契約№ = " & ToSqlNumber(Tintai_Keiyaku_No) & " AND "
        SQLtxt = SQLtxt & "更新回数 = " & ToSqlNumber(Kousin_Kaisu)

        ' read_T_Hed is not a local, so the header row read here stays available after this method
        ' returns. The last element of the returned array carries the EOF or ERR marker when no
        ' usable row came back.
        read_T_Hed = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SQLtxt, "賃貸契約ヘッダー情報", "賃貸契約ヘッダー情報は存在しません。")
        Read_Cnt = read_T_Hed.Length - 1

        ' If no row is found or the read fails, the method does nothing, and every screen field
        ' keeps its previous value.
        If (Not read_T_Hed(Read_Cnt) = "EOF") And (Not read_T_Hed(Read_Cnt) = "ERR") Then
            'データがある場合
            'ヘッダーデータを画面に表示 
            '   ヘッダーデータ挿入箇所 
            Labe_KouSu.Text = Format(CInt(read_T_Hed(1) + 1), "00")                   '更新回数+1 

            ' The numeric columns are zero-padded to six digits, for example 123 becomes "000123".
            ' CLng throws if a column is not numeric.
            Label_KeiyakusyaNo.Text = Format(CLng(read_T_Hed(2)), "000000")            '契約者№ 
            Text_BuKenCD.Text = Format(CLng(read_T_Hed(3)), "000000")                 '物件CD 
            Text_KashiKbn.Text = read_T_Hed(5)                                        '貸付区分 
            Text_KeiYakuNo.Text = Format(CLng(read_T_Hed(6)), "000000")               '契約№ 

            '契約期間(自)を 年 月 日 にセット 
            Dst_YY = Mid(read_T_Hed(9), 1, 4)
            ' Columns 9 and 10 are read as yyyyMMdd strings and split by position, for example
            ' "20230401" gives "2023", "04" and "01".
            Dst_MM = Mid(read_T_Hed(9), 5, 2)
            Dst_DD = Mid(read_T_Hed(9), 7, 2)

            '契約期間(至)を 年 月 日 にセット 
            Dst_YY_1 = Mid(read_T_Hed(10), 1, 4)
            Dst_MM_1 = Mid(read_T_Hed(10), 5, 2)
            Dst_DD_1 = Mid(read_T_Hed(10), 7, 2)

            ' Each four-digit year has Kei_Seiyy subtracted and is shown with at least two digits.
            ' For example, 2023 with a Kei_Seiyy of 2018 gives "05".
            Dst_YY = Format(CType(Dst_YY, Integer) - Kei_Seiyy, "00")
            Dst_YY_1 = Format(CType(Dst_YY_1, Integer) - Kei_Seiyy, "00")
            ' The previous period is shown as a single label, with Wareki_NM before each year and
            ' " ～ " between the start and end dates.
            Labe_ZenKikan.Text = Wareki_NM & Dst_YY & "年" & Dst_MM & "月" & Dst_DD & "日 ～ "
            Labe_ZenKikan.Text = Labe_ZenKikan.Text & Wareki_NM & Dst_YY_1 & "年" & Dst_MM_1 & "月" & Dst_DD_1 & "日"

            ' Column 12 is shown as a whole amount with thousands separators, for example 150000
            ' becomes "150,000円".
            Labe_AzukariZan.Text = Format(CDbl(read_T_Hed(12)), "#,##0") & "円"      '預かり金 

            ' The column string is compared against integer cases. A value outside 1 to 4 matches
            ' no case, so the label keeps its old text; the same holds for column 22 below with 0
            ' to 2.
            Select Case read_T_Hed(7)
                Case 1
                    Labe_SiyouKbnNm.Text = "居住用"
                Case 2
                    Labe_SiyouKbnNm.Text = "駐車場"
                Case 3
                    Labe_SiyouKbnNm.Text = "店舗･事務所"
                Case 4
                    Labe_SiyouKbnNm.Text = "その他"
            End Select

            Select Case read_T_Hed(22)
                Case 0
                    Label_ZeiKbn.Text = "消費税無し"
                Case 1
                    Label_ZeiKbn.Text = "内      税"
                Case 2
                    Label_ZeiKbn.Text = "外      税"
            End Select

            '賃貸契約ディテール情報データ取得 
            Keiyaku_tbl_read()

            '物件ヘッダー情報データテーブルから 
            'データの読込み
            BukenHed_tbl_read()

            ' The new start date is the day after the stored end date, and DateTime handles month
            ' and year rollover. For example, "20251231" becomes 2026-01-01 and Seikyu_yy gets
            ' "20260101".
            Dis_Hed = New System.DateTime(Mid(read_T_Hed(10), 1, 4), Dst_MM_1, Dst_DD_1)
            Dis_Hed = Dis_Hed.AddDays(1)
            Seikyu_yy = Format(Dis_Hed, "yyyyMMdd")

            ' The start year is reduced by Kei_Seiyy into the from-year box; month and day are
            ' copied as two-digit strings from the yyyyMMdd text.
            Dst_YY = Mid(Seikyu_yy, 1, 4)
            Dst_YY = Format(CType(Dst_YY, Integer) - Kei_Seiyy, "00")
            Text_YY_f.Text = Dst_YY                      '契約期間(自)を 年 月 日 にセット 
            Text_MM_f.Text = Mid(Seikyu_yy, 5, 2)
            Text_DD_f.Text = Mid(Seikyu_yy, 7, 2)

            ' The end date is built from the from-boxes: the year plus Wareki_Sta_yy, the same
            ' month, and day 1. It then adds SV_KeiYaku_yy years and subtracts one day, so the
            ' start day itself is ignored. For example, 2026-01-01 with SV_KeiYaku_yy of 2 gives
            ' 2028-01-01, then 2027-12-31.
            Dst_YY_t = CType(Text_YY_f.Text, Integer) + Wareki_Sta_yy
            Dst_MM_t = Text_MM_f.Text
            Dst_DD_t = 1
            Dis_YMD_t = New System.DateTime(Dst_YY_t, Dst_MM_t, Dst_DD_t)
            Dis_YMD_t = Dis_YMD_t.AddYears(SV_KeiYaku_yy)
            Dis_YMD_t = Dis_YMD_t.AddDays(-1)
            ' The end year is reduced by Wareki_Sta_yy and padded to two digits; month and day
            ' come from the same yyyyMMdd text.
            Text_YY_t.Text = Mid(Format(Dis_YMD_t, "yyyyMMdd"), 1, 4)
            Text_YY_t.Text = Format(CType(Text_YY_t.Text, Integer) - Wareki_Sta_yy, "00")
            Text_MM_t.Text = Mid(Format(Dis_YMD_t, "yyyyMMdd"), 5, 2)
            Text_DD_t.Text = Mid(Format(Dis_YMD_t, "yyyyMMdd"), 7, 2)

            ' Both period boxes get the same Wareki_NM prefix.
            Labe_Reki_f.Text = Wareki_NM
            Labe_Reki_t.Text = Wareki_NM

            '●賃貸契約ディテール情報テーブルから取得 
            TinKeyDtl_tbl_read()
            '物件デｨテール２情報データテーブルから 
            'データの読込み
            BukenDT2_tbl_read()

        End If

    End Sub

    ''' <summary>
    ''' 賃貸契約ディテール情報を読み込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TinKeyDtl_tbl_read()

        ' Loads every detail row for the current contract and update count into slots 0 to 9 of
        ' KIN_NM, KIN_NM_CD and a local amount array. Names go to the Labe_KinZNm labels and
        ' amounts to the Labe_Kin labels. The row order from ORDER BY decides which slot each row
        ' takes.
        Dim Read_DTl() As String

        Dim SQLtxt As String
        Dim Read_Cnt As Integer
        Dim KIn_NM_Wk() As String
        Dim Cnt As Long

        ' Ten slots, indexes 0 to 9, one for each display row; Cnt is the next free slot.
        ReDim KIn_NM_Wk(9)

        Cnt = 0
        '賃貸契約ディテール情報からデータを読み直す
        SQLtxt = "SELECT * FROM 賃貸契約ディテール情報 "
        SQLtxt = SQLtxt & " WHERE 賃貸契約№ = " & ToSqlNumber(Tintai_Keiyaku_No) & " AND "
        SQLtxt = SQLtxt & "更新回数 = " & ToSqlNumber(Kousin_Kaisu)
        ' Rows are ordered by display position within each property, lending type and contract, so
        ' the first row fetched goes to slot 0.
        SQLtxt = SQLtxt & " ORDER BY 物件コード,貸付区分,契約№,表示位置"
        ' The open call returns a status array. Its last index, Read_Cnt, is reused to test each
        ' fetched row for EOF or ERR.
        Read_DTl = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SQLtxt, "賃貸契約ディテール情報")
        Read_Cnt = Read_DTl.Length - 1

        ' All ten amount boxes are disabled and cleared. BukenDT2_tbl_read later enables the ones
        ' it fills.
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

        ' KIN_NM and KIN_NM_CD are shared with other code, so they are blanked first to stop
        ' values from a previously shown contract from surviving.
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

        ' The fetch loop runs only if the open succeeded.
        If (Not Read_DTl(Read_Cnt) = "EOF") And (Not Read_DTl(Read_Cnt) = "ERR") Then
            Do While True
                ' Each call returns the next row. The loop ends on the first EOF or ERR marker.
                Read_DTl = MltRead.DbIndxMltReadFuc(DB_KBN)
                If ((Read_DTl(Read_Cnt) = "EOF") Or (Read_DTl(Read_Cnt) = "ERR")) Then
                    Exit Do
                End If

                '   基本金額のデータセット 

                KIN_NM(Cnt) = Read_DTl(8)                   '表示名をセット 
                ' Column 8 is the display name, column 2 the item code, and column 9 the amount,
                ' for example "12000" becomes "12,000".
                KIN_NM_CD(Cnt) = Read_DTl(2)                '管理項目コードをセット 
                KIn_NM_Wk(Cnt) = Format(CType(Read_DTl(9), Double), "#,##0")       '金額をセット 
                Cnt = Cnt + 1

            Loop

            '明細欄を表示
            Labe_KinZNm01.Text = KIN_NM(0)
            ' All ten labels are assigned, so slots with no row show blank names.
            Labe_KinZNm02.Text = KIN_NM(1)
            Labe_KinZNm03.Text = KIN_NM(2)
            Labe_KinZNm04.Text = KIN_NM(3)
            Labe_KinZNm05.Text = KIN_NM(4)
            Labe_KinZNm06.Text = KIN_NM(5)
            Labe_KinZNm07.Text = KIN_NM(6)
            Labe_KinZNm08.Text = KIN_NM(7)
            Labe_KinZNm09.Text = KIN_NM(8)
            Labe_KinZNm10.Text = KIN_NM(9)

            ' An amount is written only for rows whose name label is not blank.
            If Not Labe_KinZNm01.Text = "" Then
                Labe_Kin01.Text = KIn_NM_Wk(0)
            End If

            If Not Labe_KinZNm02.Text = "" Then
                Labe_Kin02.Text = KIn_NM_Wk(1)
            End If

            If Not Labe_KinZNm03.Text = "" Then
                Labe_Kin03.Text = KIn_NM_Wk(2)
            End If

            If Not Labe_KinZNm04.Text = "" Then
                Labe_Kin04.Text = KIn_NM_Wk(3)
            End If

            If Not Labe_KinZNm05.Text = "" Then
                Labe_Kin05.Text = KIn_NM_Wk(4)
            End If

            If Not Labe_KinZNm06.Text = "" Then
                Labe_Kin06.Text = KIn_NM_Wk(5)
            End If

            If Not Labe_KinZNm07.Text = "" Then
                Labe_Kin07.Text = KIn_NM_Wk(6)
            End If

            If Not Labe_KinZNm08.Text = "" Then
                Labe_Kin08.Text = KIn_NM_Wk(7)
            End If

            If Not Labe_KinZNm09.Text = "" Then
                Labe_Kin09.Text = KIn_NM_Wk(8)
            End If

            If Not Labe_KinZNm10.Text = "" Then
                Labe_Kin10.Text = KIn_NM_Wk(9)
            End If

        End If
    End Sub

    ''' <summary>
    ''' 物件デｨテール２情報を読み込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BukenDT2_tbl_read()

        ' Reloads the amount rows from the property detail table for the property, lending type
        ' and contract shown on screen, keeping only rows whose update output flag is 1. It
        ' overwrites KIN_NM and KIN_NM_CD again and fills the DT2_ arrays. It also enables one
        ' Text_Kin box for each filled slot.
        Dim Read_DTl() As String
        Dim T_OUT_FLG As Integer
        Dim SQLtxt As String
        Dim Read_Cnt As Integer
        Dim KIn_NM_Wk() As String
        Dim Cnt As Long
        Dim Read_DT As String()
        Dim SQLtxt_Kmk As String
        Dim Read_Cnt_Kmk As Integer

        Cnt = 0
        ReDim KIn_NM_Wk(9)

        '物件デｨテール２情報テーブルを読込み
        SQLtxt = "SELECT * FROM 物件デｨテール２情報 WHERE 物件コード = " & ToSqlNumber(Text_BuKenCD.Text)
        SQLtxt = SQLtxt & " AND 貸付区分 = " & ToSqlNumber(Text_KashiKbn.Text)
        SQLtxt = SQLtxt & " AND 契約№ = " & ToSqlNumber(Text_KeiYakuNo.Text)
        '更新出力区分 0:翌月以降表示(更新無し)
        '           1:該当月に表示(更新有)
        '           2:該当月に表示(更新無し)
        SQLtxt = SQLtxt & " AND 更新出力区分 = 1 "
        ' The display-position order decides the slot, as in the contract detail read.
        SQLtxt = SQLtxt & " ORDER BY 物件コード,貸付区分,契約№,表示位置"
        Read_DTl = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SQLtxt, "物件デｨテール２情報")
        Read_Cnt = Read_DTl.Length - 1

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

        ' Resets the ten slots of the five shared arrays, with the flag arrays set back to "0".
        ' DT2_DSP_ITI and DT2_DSP_NYK are not reset, so slots after the last row read keep their
        ' earlier values.
        For T_OUT_FLG = 0 To 9
            KIN_NM(T_OUT_FLG) = ""
            KIN_NM_CD(T_OUT_FLG) = ""
            DT2_ADD_KBN(T_OUT_FLG) = "0"
            DT2_TUJ_KBN(T_OUT_FLG) = "0"
            DT2_KOU_KBN(T_OUT_FLG) = "0"
        Next


        If (Not Read_DTl(Read_Cnt) = "EOF") And (Not Read_DTl(Read_Cnt) = "ERR") Then
            Do While True
                Read_DTl = MltRead.DbIndxMltReadFuc(DB_KBN)
                If ((Read_DTl(Read_Cnt) = "EOF") Or (Read_DTl(Read_Cnt) = "ERR")) Then
                    Exit Do
                End If

                ' Columns: 4 display position, 5 item code, 6 name, 7 amount, 8 to 10 the three
                ' flags.
                KIN_NM(Cnt) = Read_DTl(6)                   '表示名をセット 
                KIN_NM_CD(Cnt) = Read_DTl(5)                '管理項目コードをセット 
                DT2_DSP_ITI(Cnt) = Read_DTl(4)              '表示位置をセット 
                DT2_ADD_KBN(Cnt) = Read_DTl(8)              '掛け売り区分をセット 
                DT2_TUJ_KBN(Cnt) = Read_DTl(9)              '通常区分をセット 
                DT2_KOU_KBN(Cnt) = Read_DTl(10)             '更新出力区分をセット 
                KIn_NM_Wk(Cnt) = Format(CType(Read_DTl(7), Double), "#,##0")       '金額をセット 

                ' One extra single-row lookup is made for each detail row, to read the management
                ' item that matches the code in column 5.
                SQLtxt_Kmk = "SELECT * FROM 管理項目情報 WHERE 管理項目コード = " & ToSqlNumber(Read_DTl(5))
                Read_DT = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SQLtxt_Kmk, "管理項目情報", "")
                Read_Cnt_Kmk = Read_DT.Length - 1

                '管理項目コードの存在判定　215/10/01
                If Not (Read_DT(Read_Cnt_Kmk) = "EOF") And Not (Read_DT(Read_Cnt_Kmk) = "ERR") Then
                    ' If the item is found, its column 5 is used.
                    DT2_DSP_NYK(Cnt) = Read_DT(5)
                Else
                    ' If the item is not found or the read fails, the row's own display position,
                    ' column 4, is used instead, so the slot is never left from the previous
                    ' contract.
                    DT2_DSP_NYK(Cnt) = Read_DTl(4)
                End If

                ' Cnt increases only after a row is fully stored.
                Cnt = Cnt + 1

            Loop

            '明細欄を表示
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

            ' A box with a name gets its amount, a white background and is enabled. Boxes without
            ' a name stay disabled and empty from the reset above. EntChk_Proc relies on the
            ' enabled state of Text_Kin01.
            If Not Labe_KinNM01.Text = "" Then
                Text_Kin01.Text = KIn_NM_Wk(0)
                Text_Kin01.BackColor = Color.White
                Text_Kin01.Enabled = True
            End If

            If Not Labe_KinNM02.Text = "" Then
                Text_Kin02.Text = KIn_NM_Wk(1)
                Text_Kin02.BackColor = Color.White
                Text_Kin02.Enabled = True
            End If

            If Not Labe_KinNM03.Text = "" Then
                Text_Kin03.Text = KIn_NM_Wk(2)
                Text_Kin03.BackColor = Color.White
                Text_Kin03.Enabled = True
            End If

            If Not Labe_KinNM04.Text = "" Then
                Text_Kin04.Text = KIn_NM_Wk(3)
                Text_Kin04.BackColor = Color.White
                Text_Kin04.Enabled = True
            End If

            If Not Labe_KinNM05.Text = "" Then
                Text_Kin05.Text = KIn_NM_Wk(4)
                Text_Kin05.BackColor = Color.White
                Text_Kin05.Enabled = True
            End If

            If Not Labe_KinNM06.Text = "" Then
                Text_Kin06.Text = KIn_NM_Wk(5)
                Text_Kin06.BackColor = Color.White
                Text_Kin06.Enabled = True
            End If

            If Not Labe_KinNM07.Text = "" Then
                Text_Kin07.Text = KIn_NM_Wk(6)
                Text_Kin07.BackColor = Color.White
                Text_Kin07.Enabled = True
            End If

            If Not Labe_KinNM08.Text = "" Then
                Text_Kin08.Text = KIn_NM_Wk(7)
                Text_Kin08.BackColor = Color.White
                Text_Kin08.Enabled = True
            End If

            If Not Labe_KinNM09.Text = "" Then
                Text_Kin09.Text = KIn_NM_Wk(8)
                Text_Kin09.BackColor = Color.White
                Text_Kin09.Enabled = True
            End If

            If Not Labe_KinNM10.Text = "" Then
                Text_kin10.Text = KIn_NM_Wk(9)
                Text_kin10.BackColor = Color.White
                Text_kin10.Enabled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' 未入力チェック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function EntChk_Proc()

        ' Checks the required fields in a fixed order, sets focus to the first empty one and
        ' returns False. A blank contractor label moves focus to the Text_KeiYakuShyaNo box. The
        ' function has no As clause, so it returns an Object that holds a Boolean.
        If Label_KeiyakusyaNo.Text = "" Then
            Text_KeiYakuShyaNo.Focus()
            Return False
        End If

        If Text_BuKenCD.Text = "" Then
            Text_BuKenCD.Focus()
            Return False
        End If

        If Text_KashiKbn.Text = "" Then
            Text_KashiKbn.Focus()
            Return False
        End If

        If Text_KeiYakuNo.Text = "" Then
            Text_KeiYakuNo.Focus()
            Return False
        End If

        If Text_YY_f.Text = "" Then
            Text_YY_f.Focus()
            Return False
        End If

        If Text_MM_f.Text = "" Then
            Text_MM_f.Focus()
            Return False
        End If

        If Text_DD_f.Text = "" Then
            Text_DD_f.Focus()
            Return False
        End If

        If Text_YY_t.Text = "" Then
            Text_YY_t.Focus()
            Return False
        End If

        If Text_MM_t.Text = "" Then
            Text_MM_t.Focus()
            Return False
        End If

        If Text_DD_t.Text = "" Then
            Text_DD_t.Focus()
            Return False
        End If

        ' Text_Kin01 is enabled only when BukenDT2_tbl_read placed a named row in slot 0. When no
        ' amount rows are loaded, focus goes back to the contract number and the check fails.
        If Text_Kin01.Enabled = False Then
            Text_KeiYakuNo.Focus()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' (自)入力チェック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function EntChk_YMD_From()

        ' Fails only when the entered start date is earlier than the end date of the previous
        ' update's header row. Starting on that same end date passes, and so does a missing or
        ' unreadable header.
        Dim Dst_YMD_Sta As String
        Dim Dst_YY As String
        Dim Dst_YMD_End As String

        Dst_YY = ""
        Dst_YMD_Sta = ""
        Dst_YMD_End = ""

        Dim Read_Cnt As Integer
        Dim Read_T_Dtls() As String
        Dim SQLtxt As String
        Dim Key_WK As String
        Dim WK_KOU As String
        Dim Wrk_KEy As String

        Key_WK = ""
        Wrk_KEy = ""
        '起算日を計算する
        Dst_YY = CType(Text_YY_f.Text, Integer) + Kei_Seiyy
        ' Builds a yyyyMMdd start date. For example, year "08", month "1" and day "1" with a
        ' Kei_Seiyy of 2018 give "20260101".
        Dst_YMD_Sta = Format(CType(Dst_YY, Integer), "0000") & Format(CType(Text_MM_f.Text, Integer), "00") & Format(CType(Text_DD_f.Text, Integer), "00")
        '2重契約チェック
        If CType(Labe_KouSu.Text, Double) > 0 Then
            Dim Keiyaku_No As String = Tintai_Keiyaku_No
            WK_KOU = CType(CType(Labe_KouSu.Text, Integer) - 1, String)
            SQLtxt = ""
            SQLtxt = "SELECT * FROM 賃貸契約ヘッダー情報 WHERE "
            SQLtxt = SQLtxt & "賃貸契約№ = " & ToSqlNumber(Keiyaku_No) & " AND "
            ' WK_KOU comes from an integer conversion, so it is always a plain number.
            SQLtxt = SQLtxt & "更新回数 = " & WK_KOU
            Read_T_Dtls = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SQLtxt, "賃貸契約ヘッダー情報", "")
            Read_Cnt = Read_T_Dtls.Length - 1

            If Not ((Read_T_Dtls(Read_Cnt)) = "EOF") And Not ((Read_T_Dtls(Read_Cnt)) = "ERR") Then
                '起算日と契約期間(TO)をチェック 
                Dst_YMD_Sta = Format(CType(Dst_YY, Integer), "0000") & Format(CType(Text_MM_f.Text, Integer), "00") & Format(CType(Text_DD_f.Text, Integer), "00")
                ' Both values are 8-digit yyyyMMdd strings, so string order matches date order.
                ' For example, "20251231" is less than "20260101", so a start of 20251231 against
                ' that stored end of 20260101 fails.
                If Dst_YMD_Sta < Read_T_Dtls(10) Then
                    Return False
                End If

            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' (至)入力チェック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function EntChk_YMD_To()

        '契約期間開始 期末
        Dim Dst_YY_T As String
        ' Fails only when the entered end date is earlier than the entered start date. Equal dates
        ' pass, and both years use the same Kei_Seiyy offset.
        Dim Dst_YMD_End As String
        Dim Dst_YY_F As String
        Dim Dst_YMD_Sta As String

        Dst_YY_T = ""
        Dst_YMD_End = ""
        Dst_YY_F = ""
        Dst_YMD_Sta = ""

        '契約期末を計算する
        Dst_YY_T = CType(Text_YY_t.Text, Integer) + Kei_Seiyy
        Dst_YMD_End = Format(CType(Dst_YY_T, Integer), "0000") & Format(CType(Text_MM_t.Text, Integer), "00") & Format(CType(Text_DD_t.Text, Integer), "00")

        '契約起算日を計算する
        Dst_YY_F = CType(Text_YY_f.Text, Integer) + Kei_Seiyy
        Dst_YMD_Sta = Format(CType(Dst_YY_F, Integer), "0000") & Format(CType(Text_MM_f.Text, Integer), "00") & Format(CType(Text_DD_f.Text, Integer), "00")

        ' This is a string comparison of two 8-digit yyyyMMdd values, for example "20271231"
        ' against "20260101" passes.
        If Dst_YMD_End < Dst_YMD_Sta Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' 数値項目をSQL用の数値リテラルに変換
    ''' </summary>
    ''' <remarks></remarks>
    Private Function ToSqlNumber(ByVal value As String) As String
        ' Trims the text and parses it as an invariant-culture integer, which allows a leading
        ' sign, then returns the canonical digits. For example, " 0042 " gives "42" and "-5" gives
        ' "-5". Nothing, blank, non-numeric or out-of-range text gives "NULL", which matches no
        ' row in an equality comparison.
        Dim num As Long
        If value IsNot Nothing AndAlso Long.TryParse(value.Trim(), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, num) Then
            Return num.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "NULL"
    End Function

#End Region

End Class
