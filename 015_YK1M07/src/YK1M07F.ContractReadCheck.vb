' Loads one rental contract chosen by the key fields on the form and shows it for editing, and
' checks input before it is used. TinKeyHed_tbl_read1 reads the contract header, turns its
' YYYYMMDD dates into two-digit era years with Kei_Seiyy, fills the code-name labels and calls the
' other table readers. TinKeyDtl_tbl_read then reads up to ten detail amounts into the shared
' KIN_NM, KIN_NM_CD and DT2_* arrays. It relies on Text_TinKeiNo and Text_KaiSu, which the header
' read has just filled, so the header read must run first. EntChk_Proc only passes once the detail
' read has enabled the first amount box, and EntChk_YMD_From checks the start date against an
' earlier date.
Option Explicit On
Imports System.Data.OleDb
Imports System.Math
Imports YK1M07.YK1M07Common
Imports GaidoDsp.GaidoSet
Imports MstYKM.TABLE_Def

Partial Public Class YK1M07F
    Inherits System.Windows.Forms.Form

#Region "対比テーブル読込み"
    '************************************************************************************************
    '* 処理概要     : 賃貸契約ヘッダー情報,賃貸契約ディテール情報読込み
    '* 引数１       : なし
    '* 戻り値       : なし
    '* 機能説明     : 
    '* 備考         : 
    '************************************************************************************************
    Private Sub TinKeyHed_tbl_read1()

        ' GENGOU_YY, SEISAN_MM and SEISAN_DD are reused in turn for the cancellation, settlement
        ' and update dates, so each block below overwrites what the one before it set.
        Dim GENGOU_YY As String = ""
        Dim KEIYAKU_stDD As String = ""
        Dim KEIYAKU_stMM As String = ""
        Dim KEIYAKU_stYY As String = ""
        Dim KEIYAKU_edDD As String = ""
        Dim KEIYAKU_edMM As String = ""
        Dim KEIYAKU_edYY As String = ""
        Dim SEISAN_DD As String = ""
        Dim SEISAN_MM As String = ""

        Dim T_cnt As Integer
        Dim strread() As String
        Dim SclCmndLine As String

        SclCmndLine = "SELECT * FROM 賃貸契約ヘッダー情報 "
        ' Every key goes through SqlNum, so the SQL gets a bare number: "000123" becomes 123, and
        ' text that is empty or not numeric becomes 0, which simply finds no row.
        SclCmndLine = SclCmndLine & " WHERE 契約№ = " & SqlNum(Text_KeiYakuNo.Text) & " AND "
        SclCmndLine = SclCmndLine & " 物件コード = " & SqlNum(Text_BuKenCD.Text) & " AND "
        SclCmndLine = SclCmndLine & " 物件区分 = " & SqlNum(Text_BukenKbn.Text) & " AND "
        SclCmndLine = SclCmndLine & " 貸付区分 = " & SqlNum(Text_KashiKbn.Text) & " AND "
        SclCmndLine = SclCmndLine & " 契約者№ = " & SqlNum(Text_KeiYakuShyaNo.Text) & " AND "
        ' Only contracts whose 契約期間TO is later than the value in Ohnar_r(11) are read. The
        ' comparison is between strings, so both sides must be fixed-width digit strings for the
        ' order to hold.
        SclCmndLine = SclCmndLine & " 契約期間TO > '" & Ohnar_r(11) & "' "
        SclCmndLine = SclCmndLine & " ORDER BY 契約期間FROM"
        strread = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SclCmndLine, "賃貸契約ヘッダー情報", "")

        ' The reader marks "no row" or a failure by putting "EOF" or "ERR" in the last element of
        ' the returned array, so only that element is tested.
        T_cnt = strread.Length - 1
        If strread(T_cnt) <> "EOF" And strread(T_cnt) <> "ERR" Then

            ' Columns are read by position in the header row. Key numbers are padded with zeros
            ' for display (123 becomes "000123"), and 消費税区分 comes from index 22, not from the
            ' running sequence.
            Text_TinKeiNo.Text = Format(CDbl(strread(0)), "00000000")          'No1:賃貸契約№
            Text_KaiSu.Text = Format(CInt(strread(1)), "00")                   'No2:更新回数
            Text_KeiYakuShyaNo.Text = Format(CLng(strread(2)), "000000")       'No3:契約者№
            Text_BuKenCD.Text = Format(CLng(strread(3)), "000000")             'No4:物件コード
            Text_BukenKbn.Text = strread(4)                                    'No5:物件区分
            Text_KashiKbn.Text = strread(5)                                    'No6:貸付区分
            Text_KeiYakuNo.Text = Format(CLng(strread(6)), "000000")           'No7:契約№
            Text_ZeiKbn.Text = strread(22)                                     'No9:消費税区分
            Text_SiyouKbn.Text = strread(7)                                    'No10:使用区分
            ' The dates are stored as YYYYMMDD strings and cut up by position: "20230401" gives
            ' "2023", "04" and "01".
            KEIYAKU_stYY = Mid(strread(9), 1, 4)                               'No12:契約期間FROM
            KEIYAKU_stMM = Mid(strread(9), 5, 2)
            KEIYAKU_stDD = Mid(strread(9), 7, 2)
            KEIYAKU_edYY = Mid(strread(10), 1, 4)                              'No13:契約期間TO
            KEIYAKU_edMM = Mid(strread(10), 5, 2)
            KEIYAKU_edDD = Mid(strread(10), 7, 2)

            ' The year is shown relative to Kei_Seiyy as two digits. With an offset of 2018, 2023
            ' is shown as "05". EntChk_YMD_From adds the offset back.
            Text_YY_f.Text = Format(CInt(KEIYAKU_stYY) - Kei_Seiyy, "00")      'No12:契約期間FROM
            Text_MM_f.Text = KEIYAKU_stMM
            Text_DD_f.Text = KEIYAKU_stDD
            Text_YY_t.Text = Format(CInt(KEIYAKU_edYY) - Kei_Seiyy, "00")      'No13:契約期間TO
            Text_MM_t.Text = KEIYAKU_edMM
            Text_DD_t.Text = KEIYAKU_edDD
            Text_NyuKbn.Text = strread(8)                                      'No15:入金区分
            Text_NyuKouza.Text = strread(11)                                   'No16:表示位置(入金口座)
            Text_NyuSaikuru.Text = Format(CInt(strread(15)), "00")             'No18:入金サイクル
            ' An amount of 150000 is shown as "150,000円".
            Labe_ZenYokin.Text = Format(CDbl(strread(12)), "#,##0") & "円"     'No19:前預り金
            'No20:解約日
            If Val(strread(13)) <> 0 Then
                ' An empty or zero cancellation date counts as "not set" and clears the label,
                ' because Val("") is 0.
                GENGOU_YY = Mid(strread(13), 1, 4)
                GENGOU_YY = Format(CInt(GENGOU_YY) - Kei_Seiyy, "00")
                SEISAN_MM = Mid(strread(13), 5, 2)
                SEISAN_DD = Mid(strread(13), 7, 2)
                ' The era name is put in front of the converted parts, for example Wareki_NM &
                ' "05年04月01日".
                Labe_KaiYakuDD.Text = Wareki_NM & GENGOU_YY & "年" & SEISAN_MM & "月" & SEISAN_DD & "日"
            Else
                Labe_KaiYakuDD.Text = ""
            End If

            'No20:清算日
            If Val(strread(14)) <> 0 Then
                GENGOU_YY = Mid(strread(14), 1, 4)
                GENGOU_YY = Format(CInt(GENGOU_YY) - Kei_Seiyy, "00")
                SEISAN_MM = Mid(strread(14), 5, 2)
                SEISAN_DD = Mid(strread(14), 7, 2)
                Labe_SeisanDD.Text = Wareki_NM & GENGOU_YY & "年" & SEISAN_MM & "月" & SEISAN_DD & "日"
            Else
                Labe_SeisanDD.Text = ""
            End If
            'No20:更新日
            GENGOU_YY = Mid(strread(19), 1, 4)
            ' Unlike the cancellation and settlement dates, the update date is converted without
            ' the zero test, so this path expects the column to hold a full YYYYMMDD value.
            GENGOU_YY = Format(CInt(GENGOU_YY) - Kei_Seiyy, "00")
            SEISAN_MM = Mid(strread(19), 5, 2)
            SEISAN_DD = Mid(strread(19), 7, 2)
            Labe_UpdDD.Text = Wareki_NM & GENGOU_YY & "年" & SEISAN_MM & "月" & SEISAN_DD & "日"

            '契約者
            Keiyaku_tbl_read()

            '物件区分 
            Labe_BukenKbnNm.Text = ""
            ' The text is compared with integer cases, so "1" and "01" both match Case 1. For
            ' classes 2 to 4, 貸付区分 is locked and forced to "0", which leaves its label blank
            ' below.
            Select Case Text_BukenKbn.Text
                Case 1
                    Labe_BukenKbnNm.Text = "建物"
                    Text_KashiKbn.Enabled = True                        '入力可能とする
                Case 2
                    Labe_BukenKbnNm.Text = "駐車場"
                    Text_KashiKbn.Enabled = False                        '入力不可とする
                    Labe_KasiKbnNm.Text = ""
                    Text_KashiKbn.Text = "0"
                Case 3
                    Labe_BukenKbnNm.Text = "土地"
                    Text_KashiKbn.Enabled = False                        '入力不可とする
                    Labe_KasiKbnNm.Text = ""
                    Text_KashiKbn.Text = "0"
                Case 4
                    Labe_BukenKbnNm.Text = "その他"
                    Text_KashiKbn.Enabled = False                        '入力不可とする
                    Labe_KasiKbnNm.Text = ""
                    Text_KashiKbn.Text = "0"
            End Select

            '物件ヘッダー情報 
            Call BukenHed_tbl_read()
            '貸付区分 
            Labe_KasiKbnNm.Text = ""
            ' Only lending classes 1 and 2 have names. The "0" forced above for non-building
            ' property falls through and leaves the label empty.
            Select Case Text_KashiKbn.Text
                Case 1
                    Labe_KasiKbnNm.Text = "部屋"
                Case 2
                    Labe_KasiKbnNm.Text = "駐車場"
            End Select

            Label_ZeiKbn.Text = ""
            '消費税区分
            Select Case Text_ZeiKbn.Text
                Case 0
                    Label_ZeiKbn.Text = "消費税無し"
                Case 1
                    Label_ZeiKbn.Text = "内税"
                Case 2
                    Label_ZeiKbn.Text = "外税"
            End Select

            '使用区分 
            Labe_SiyouKbnNm.Text = ""
            Select Case Text_SiyouKbn.Text
                Case 1
                    Labe_SiyouKbnNm.Text = "住宅用"
                Case 2
                    Labe_SiyouKbnNm.Text = "駐車場"
                Case 3
                    Labe_SiyouKbnNm.Text = "店舗・事務所"
                Case 4
                    Labe_SiyouKbnNm.Text = "その他"
                Case 5
                    Labe_SiyouKbnNm.Text = "店舗併用住宅"
                Case 6
                    Labe_SiyouKbnNm.Text = "住宅用以外"
            End Select

            '入金区分
            Labe_NyuKbnNm.Text = ""
            Select Case Text_NyuKbn.Text
                Case 1
                    Labe_NyuKbnNm.Text = "前家賃"
                Case 2
                    Labe_NyuKbnNm.Text = "当月家賃"
            End Select

            '入金サイクル 
            Labe_NyuSaiNm.Text = ""
            Select Case Text_NyuSaikuru.Text
                Case "01"
                    Labe_NyuSaiNm.Text = "毎月払い"
                Case "02"
                    Labe_NyuSaiNm.Text = "２ヶ月毎払い"
                Case "03"
                    Labe_NyuSaiNm.Text = "３ヶ月毎払い"
                Case "04"
                    Labe_NyuSaiNm.Text = "４ヶ月毎払い"
                Case "05"
                    Labe_NyuSaiNm.Text = "５ヶ月毎払い"
                Case "06"
                    Labe_NyuSaiNm.Text = "６ヶ月毎払い"
                Case "07"
                    Labe_NyuSaiNm.Text = "７ヶ月毎払い"
                Case "08"
                    Labe_NyuSaiNm.Text = "８ヶ月毎払い"
                Case "09"
                    Labe_NyuSaiNm.Text = "９ヶ月毎払い"
                Case "10"
                    Labe_NyuSaiNm.Text = "１０ヶ月毎払い"
                Case "11"
                    Labe_NyuSaiNm.Text = "１１ヶ月毎払い"
                Case "12"
                    Labe_NyuSaiNm.Text = "１年毎払い"
            End Select

            Call BukenDT1_tbl_read()        '物件ディテール情報 
            Call BukenDT21_tbl_read()
            Call TinKeyDtl_tbl_read()
            Call NyuKouza_tbl_read()        'No16表示位置(入金口座)   

            Text_SiyouKbn.Focus()
            '属性№検索処理
            GaidoSet.Gaido_Set(DataGridViewEX1, 6)

            ' The guide grid lists every contract of the same contract holder, one row per
            ' property code, lending class and contract №. It shows the latest start and end dates
            ' and the highest renewal count. FIRST is an aggregate of the Jet/Access SQL dialect.
            SclCmndLine = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分),"
            SclCmndLine = SclCmndLine & "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM),"
            SclCmndLine = SclCmndLine & "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) "
            SclCmndLine = SclCmndLine & " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)"
            SclCmndLine = SclCmndLine & " WHERE 賃貸契約ヘッダー情報.契約者№ = " & SqlNum(Text_KeiYakuShyaNo.Text)
            SclCmndLine = SclCmndLine & " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"
            GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, SclCmndLine)

        Else

            ' When no header matches but a contract number was shown before, only the numbers are
            ' reset and focus goes back to 契約№. The other fields keep their earlier values. With
            ' no earlier contract, the detail fields are cleared instead.
            If Val(Text_TinKeiNo.Text) <> 0 Then
                Text_TinKeiNo.Text = "00000000"           '賃貸契約№  
                Text_KaiSu.Text = "00"                       '更新回数 
                Text_KeiYakuNo.Text = ""
                Text_KeiYakuNo.Focus()
            Else
                Text_SiyouKbn.Text = ""                      '使用区分
                Labe_SiyouKbnNm.Text = ""
                Text_YY_f.Text = ""                             '契約期間FROM
                Text_MM_f.Text = ""
                Text_DD_f.Text = ""
                Text_YY_t.Text = ""                             '契約期間TO
                Text_MM_t.Text = ""
                Text_DD_t.Text = ""
                Text_NyuKbn.Text = ""                           '入金区分
                Labe_NyuKbnNm.Text = ""
                Text_NyuKouza.Text = ""                           '表示位置(入金口座) 
                Labe_NyuKouzaNm.Text = ""
                Text_NyuSaikuru.Text = ""                         '入金サイクル
                Labe_NyuSaiNm.Text = ""
                Labe_ZenYokin.Text = ""
                Labe_SeisanDD.Text = ""
                Labe_KaiYakuDD.Text = ""
                Labe_UpdDD.Text = ""
            End If

        End If

    End Sub

    '************************************************************************************************
    '* 処理概要     : 賃貸契約ディテール情報読込み
    '* 引数１       : なし
    '* 戻り値       : なし
    '* 機能説明     : 
    '* 備考         : 
    '************************************************************************************************
    Private Sub TinKeyDtl_tbl_read()

        Dim Cnt As Integer
        Dim G_cnt As Integer
        ' output_T holds the formatted amounts for the ten screen slots, indices 0 to 9, so at
        ' most ten detail rows fit.
        Dim output_T(9) As String
        Dim output_T1() As String
        Dim strread() As String
        Dim SclCmndLine As String
        Dim SclCmndLine2 As String
        Dim i As Long = 0

        SclCmndLine = "SELECT * FROM 賃貸契約ディテール情報 "
        SclCmndLine = SclCmndLine & " WHERE 賃貸契約№ = " & SqlNum(Text_TinKeiNo.Text) & " AND "
        SclCmndLine = SclCmndLine & " 更新回数 = " & SqlNum(Text_KaiSu.Text)
        SclCmndLine = SclCmndLine & " ORDER BY 物件コード,貸付区分,契約№,表示位置"
        ' The open call's result is used only for the EOF/ERR check. Its last index, G_cnt, is
        ' reused as the sentinel position for each row read later, so every row array is expected
        ' to have the same length.
        strread = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SclCmndLine, "賃貸契約ディテール情報")
        G_cnt = strread.Length - 1
        '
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

        ' The name and code arrays are class-level and are cleared here. The DT2_* arrays are only
        ' written for the rows actually read, so slots after the last row keep whatever they held
        ' before.
        KIN_NM(0) = "" : KIN_NM(1) = "" : KIN_NM(2) = "" : KIN_NM(3) = "" : KIN_NM(4) = ""
        KIN_NM(5) = "" : KIN_NM(6) = "" : KIN_NM(7) = "" : KIN_NM(8) = "" : KIN_NM(9) = ""

        KIN_NM_CD(0) = "" : KIN_NM_CD(1) = "" : KIN_NM_CD(2) = "" : KIN_NM_CD(3) = "" : KIN_NM_CD(4) = ""
        KIN_NM_CD(5) = "" : KIN_NM_CD(6) = "" : KIN_NM_CD(7) = "" : KIN_NM_CD(8) = "" : KIN_NM_CD(9) = ""

        If strread(G_cnt) <> "EOF" And strread(G_cnt) <> "ERR" Then

            ' Each pass fetches the next row and fills slot i. Because of the ORDER BY, the slots
            ' follow property, lending class, contract and 表示位置.
            Do Until strread(G_cnt) = "EOF" Or strread(G_cnt) = "ERR"
                strread = MltRead.DbIndxMltReadFuc(DB_KBN)
                If strread(G_cnt) = "EOF" Or strread(G_cnt) = "ERR" Then
                    Exit Do
                End If

                ' Row layout by position: index 2 is the management item code, 8 its name, 9 the
                ' amount, and 10 to 13 the display and classification fields.
                KIN_NM(i) = strread(8)
                KIN_NM_CD(i) = strread(2)
                DT2_DSP_ITI(i) = (strread(10))                  '新情報対応
                DT2_ADD_KBN(i) = (strread(11))                  '新情報対応
                DT2_TUJ_KBN(i) = (strread(12))                  '新情報対応
                DT2_KOU_KBN(i) = (strread(13))                  '新情報対応

                ' An amount of 25000 is stored as "25,000".
                output_T(i) = Format(CDbl(strread(9)), "#,##0")            '金額   
                '
                SclCmndLine2 = "SELECT * FROM 管理項目情報 WHERE 管理項目コード = " & SqlNum(strread(2))
                SclCmndLine2 = SclCmndLine2 & " ORDER BY 管理項目コード"
                output_T1 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SclCmndLine2, "管理項目情報", "")

                Cnt = output_T1.Length - 1
                If output_T1(Cnt) <> "EOF" And output_T1(Cnt) <> "ERR" Then
                    DT2_DSP_NYK(i) = output_T1(5)
                Else
                    DT2_DSP_NYK(i) = strread(10)
                End If
                '
                i = i + 1
            Loop
            '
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
            '
            If Labe_KinNM01.Text <> "" Then
                Text_Kin01.Text = output_T(0)
                Text_Kin01.BackColor = Color.White
                Text_Kin01.Enabled = True
            End If
            If Labe_KinNM02.Text <> "" Then
                Text_Kin02.Text = output_T(1)
                Text_Kin02.BackColor = Color.White
                Text_Kin02.Enabled = True
            End If
            If Labe_KinNM03.Text <> "" Then
                Text_Kin03.Text = output_T(2)
                Text_Kin03.BackColor = Color.White
                Text_Kin03.Enabled = True
            End If
            If Labe_KinNM04.Text <> "" Then
                Text_Kin04.Text = output_T(3)
                Text_Kin04.BackColor = Color.White
                Text_Kin04.Enabled = True
            End If
            If Labe_KinNM05.Text <> "" Then
                Text_Kin05.Text = output_T(4)
                Text_Kin05.BackColor = Color.White
                Text_Kin05.Enabled = True
            End If
            If Labe_KinNM06.Text <> "" Then
                Text_Kin06.Text = output_T(5)
                Text_Kin06.BackColor = Color.White
                Text_Kin06.Enabled = True
            End If
            If Labe_KinNM07.Text <> "" Then
                Text_Kin07.Text = output_T(6)
                Text_Kin07.BackColor = Color.White
                Text_Kin07.Enabled = True
            End If
            If Labe_KinNM08.Text <> "" Then
                Text_Kin08.Text = output_T(7)
                Text_Kin08.BackColor = Color.White
                Text_Kin08.Enabled = True
            End If
            If Labe_KinNM09.Text <> "" Then
                Text_Kin09.Text = output_T(8)
                Text_Kin09.BackColor = Color.White
                Text_Kin09.Enabled = True
            End If
            ' The tenth box uses the name Text_kin10 with a lower-case k, and it follows the same
            ' rule as the nine before it.
            If Labe_KinNM10.Text <> "" Then
                Text_kin10.Text = output_T(9)
                Text_kin10.BackColor = Color.White
                Text_kin10.Enabled = True
            End If
        End If

    End Sub
#End Region

#Region "入力チェック/期間FROM"
    '************************************************************************************************
    '* 処理概要     : 入力チェック処理
    '* 引数１       : なし
    '* 戻り値       : なし
    '* 機能説明     : 
    '* 備考         : 
    '************************************************************************************************
    Private Function EntChk_Proc()

        ' Fields are checked in screen order. The first empty one gets the focus and the function
        ' returns False. With no As clause, the result is returned as Object holding a Boolean.
        If Text_TinKeiNo.Text = "" Then                  '賃貸契約№   
            Text_TinKeiNo.Focus()
            Return False                                            '処理を終了する
        End If
        If Text_KaiSu.Text = "" Then                     '更新回数
            Text_KaiSu.Focus()
            Return False                                            '処理を終了する  
        End If
        If Text_KeiYakuShyaNo.Text = "" Then             '契約者№
            Text_KeiYakuShyaNo.Focus()
            Return False                                            '処理を終了する
        End If
        If Text_BuKenCD.Text = "" Then                   '物件コード   
            Text_BuKenCD.Focus()
            Return False                                            '処理を終了する
        End If
        If Text_BukenKbn.Text = "" Then                 '物件区分    
            Text_BukenKbn.Focus()
            Return False                                            '処理を終了する
        End If
        If Text_KashiKbn.Text = "" Then                  '貸付区分     
            Text_KashiKbn.Focus()
            Return False                                            '処理を終了する
        End If
        If Text_KeiYakuNo.Text = "" Then                 '契約№     
            Text_KeiYakuNo.Focus()
            Return False                                            '処理を終了する
        End If
        If Text_SiyouKbn.Text = "" Then                  '使用区分    
            Text_SiyouKbn.Focus()
            Return False                                            '処理を終了する
        End If
        If Text_YY_f.Text = "" Then
            Text_YY_f.Focus()                               '期間FROM
            Return False                                            '処理を終了する
        End If
        If Text_MM_f.Text = "" Then
            Text_MM_f.Focus()                               '期間FROM
            Return False                                            '処理を終了する
        End If
        If Text_DD_f.Text = "" Then
            Text_DD_f.Focus()                               '期間FROM
            Return False                                            '処理を終了する
        End If
        If Text_YY_t.Text = "" Then
            Text_YY_t.Focus()                               '期間TO
            Return False                                            '処理を終了する
        End If
        If Text_MM_t.Text = "" Then
            Text_MM_t.Focus()                               '期間TO
            Return False                                            '処理を終了する
        End If
        If Text_DD_t.Text = "" Then
            Text_DD_t.Focus()                               '期間TO
            Return False                                            '処理を終了する
        End If
        If Text_NyuKouza.Text = "" Then                  '入金口座   
            Text_NyuKouza.Focus()
            Return False
        End If
        If Text_NyuKbn.Text = "" Then                    '入金区分   
            Text_NyuKbn.Focus()
            Return False                                            '処理を終了する
        End If
        If Text_NyuSaikuru.Text = "" Then                '入金サイクル   
            Text_NyuSaikuru.Focus()
            Return False
        End If
        ' Text_Kin01 is enabled only when TinKeyDtl_tbl_read has shown a named first item. A
        ' contract with no usable detail lines cannot pass, and focus goes back to 契約№.
        If Text_Kin01.Enabled = False Then
            Text_KeiYakuNo.Focus()
            Return False
        End If
        '
        Return True

    End Function

    '************************************************************************************************
    '* 処理概要     : 入力チェック処理（期間FROM）
    '* 引数１       : なし
    '* 戻り値       : なし
    '* 機能説明     : 
    '* 備考         : 
    '************************************************************************************************
    Private Function EntChk_YMD_From()

        Dim ENG_YY As String = ""
        Dim SEARCH_YMD As String = ""
        Dim T_cnt As Integer
        Dim STR As String = ""
        Dim strread() As String
        Dim SclCmndLine As String

        ENG_YY = ""
        SEARCH_YMD = ""

        ' Adding Kei_Seiyy back turns the two-digit displayed year into the stored four-digit
        ' year. With an offset of 2018, "05" gives 2023.
        ENG_YY = CInt(Text_YY_f.Text) + Kei_Seiyy

        ' For a new contract (賃貸契約№ of 0), a start earlier than Tbl_DT1_AkiYMD is rejected. Both
        ' are YYYYMMDD strings, so "20230401" < "20230501" returns False.
        If CLng(Text_TinKeiNo.Text) = 0 Then
            SEARCH_YMD = Format(CInt(ENG_YY), "0000") & Format(CInt(Text_MM_f.Text), "00") & Format(CInt(Text_DD_f.Text), "00")
            If SEARCH_YMD < Tbl_DT1_AkiYMD Then
                Return False
            End If
        End If
        '賃貸契約№ > 0 and 更新回数 > 0
        If CLng(Text_TinKeiNo.Text) <> 0 And CDbl(Text_KaiSu.Text) > 0 Then

            '賃貸契約№+更新回数(-1)毎の物件コードを取得する
            SclCmndLine = ""
            SclCmndLine = "SELECT * FROM 賃貸契約ヘッダー情報 WHERE "
            SclCmndLine = SclCmndLine & "賃貸契約№ = " & SqlNum(Text_TinKeiNo.Text) & " AND "
            ' The previous renewal count is computed directly with CInt rather than through
            ' SqlNum, so this line expects 更新回数 to hold digits.
            SclCmndLine = SclCmndLine & "更新回数 = " & CStr(CInt(Text_KaiSu.Text) - 1)

            strread = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SclCmndLine, "賃貸契約ヘッダー情報", "")

            T_cnt = strread.Length - 1
            If strread(T_cnt) <> "EOF" And strread(T_cnt) <> "ERR" Then

                ' The start date is built as YYYYMMDD and compared as a string with the previous
                ' header's 契約期間TO at index 10. With a previous end of "20250331", a start of
                ' "20250331" fails and "20250401" passes.
                SEARCH_YMD = Format(CInt(ENG_YY), "0000") & Format(CInt(Text_MM_f.Text), "00") & Format(CInt(Text_DD_f.Text), "00")
                ' The start must be later than the previous 契約期間TO.
                If SEARCH_YMD <= strread(10) Then
                    Return False
                End If
            End If
        End If
        '
        Return True

    End Function
#End Region

    ''' <summary>
    ''' Turns form text into numeric text for SQL literals. Val reads the leading number, Str adds a
    ''' leading space for values that are not negative, and Trim removes it. So "000123" gives
    ''' "123", "" gives "0", "12ab" gives "12" and "1,000" gives "1".
    ''' </summary>
    Private Function SqlNum(ByVal value As String) As String
        Return Str(Val(value)).Trim()
    End Function

End Class
