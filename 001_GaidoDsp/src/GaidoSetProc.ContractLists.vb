' Fills a grid object from a multi-row database read, with one function per layout; each returns
' the string form of True when at least one row was written and False otherwise. Each function
' opens a cursor with MltRead.DbIndxMltRadeOpenFnc, then pulls rows with DbIndxMltReadFuc until
' the row's element at the open result's last index reads EOF or ERR. The grid's RowCount is reset
' to zero first and raised by one before each row's cells are written, so every cell index stays
' inside the grid.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class GaidoSetProc

#Region "メモリーテーブル読込(特別期間設定)"

    ''' <summary>
    ''' Writes six columns per row, plus a period column built from two yyyymmdd dates turned into
    ''' era years with Kei_Seiyy and Wareki_NM; neither is set here, and SysCon_tbl_read is called
    ''' before the loop.
    ''' </summary>
    Public Function Tbl_Sel_Set_1(ByVal objNM As Object, ByVal DB_KBN As String, ByVal DB_SET As String, ByVal SetSql As String) As String

        Dim DATACNT As Integer
        Dim ALLCNT() As String
        Dim MAX_CNT As Integer

        DATACNT = 0                     'データ取得カウント

        Dim Data_Read() As String = {} '読込みデータ

        Dim strThisMonth As String
        Dim strThisDay As String
        Dim strThisYear As String
        Dim strNextMonth As String
        Dim strNextDay As String
        Dim strNextYear As String
        Dim cmpNextYear As String
        Dim cmpNextMonth As String
        Dim cmpNextDay As String

        Dim RET As Long                 'FAST用パラメータ
        RET = 0

        ALLCNT = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SetSql, "ガイド共通情報")

        ' MAX_CNT is also the index of the EOF/ERR marker checked in every row read, so each row
        ' array must reach at least that index.
        MAX_CNT = UBound(ALLCNT)

        objNM.RowCount = DATACNT

        Call SysCon_tbl_read(DB_KBN, DB_SET)

        ' ALLCNT does not change inside the loop, so this test only skips reading when the open
        ' itself reported EOF or ERR; the real exit is the Exit Do on the row marker.
        Do While ((ALLCNT(MAX_CNT) <> "EOF") And (ALLCNT(MAX_CNT) <> "ERR"))

            Data_Read = MltRead.DbIndxMltReadFuc(DB_KBN)

            If ((Data_Read(MAX_CNT) = "EOF") Or (Data_Read(MAX_CNT) = "ERR")) Then Exit Do

            DATACNT = DATACNT + 1
            objNM.RowCount = DATACNT

            'データをセット
            objNM(0, DATACNT - 1).Value = VB.Format(CInt(Data_Read(0)), "000000")
            ' CInt throws on a non-numeric or empty field, so a bad code or sequence value stops
            ' the whole fill.
            objNM(1, DATACNT - 1).Value = VB.Format(CInt(Data_Read(1)), "00")


            objNM(2, DATACNT - 1).Value = Data_Read(2)
            objNM(3, DATACNT - 1).Value = Data_Read(3)

            ' Under Option Strict Off the text field is compared with the numbers; 1 gives 部屋, 2
            ' gives 駐車場, and any other value leaves this cell unwritten.
            Select Case Data_Read(4)
                Case 1
                    objNM(4, DATACNT - 1).Value = "部屋"
                Case 2
                    objNM(4, DATACNT - 1).Value = "駐車場"
            End Select

            objNM(5, DATACNT - 1).Value = VB.Format(CInt(Data_Read(5)), "000000")

            '================================================
            '開催期間（西暦⇒和暦変換）
            '================================================

            strThisYear = Mid$(Data_Read(6), 1, 4)                                                                   '年(開催期間開始)
            ' Example: 20200501 with an offset of 2018 gives year 2, formatted 02; Mid$ from
            ' position 7 takes the rest of the text, so the day is 01 and the cell reads the era
            ' name, then 02年05月01日 ～ .
            strThisYear = CStr(CInt(strThisYear) - Kei_Seiyy)

            strThisYear = VB.Format(CInt(strThisYear), "00")
            strThisMonth = Mid$(Data_Read(6), 5, 2)                                                                  '月
            strThisDay = Mid$(Data_Read(6), 7, 8)
            objNM(6, DATACNT - 1).Value = Wareki_NM & strThisYear & "年" & strThisMonth & "月" & strThisDay & "日 ～ "

            strNextYear = Mid$(Data_Read(7), 1, 4)                                                                   '年(開催期間終了 or 予約最終)
            strNextYear = CStr(CInt(strNextYear) - Kei_Seiyy)

            strNextYear = VB.Format(CInt(strNextYear), "00")
            strNextMonth = Mid$(Data_Read(7), 5, 2)                                                                  '月
            strNextDay = Mid$(Data_Read(7), 7, 8)
            ' Appends the end date to the start text written above, so column 6 holds the whole
            ' range.
            objNM(6, DATACNT - 1).Value = objNM(6, DATACNT - 1).Value + Wareki_NM + strNextYear + "年" + strNextMonth + "月" + strNextDay + "日"
            ' Val gives 0 for a zero, empty or non-numeric field, so those rows get an empty
            ' special-period start.
            If (Val(Data_Read(8)) <> 0) Then
                '和暦２(特別期間開始)
                cmpNextYear = Mid$(Data_Read(8), 1, 4)                                                               '年
                cmpNextYear = CStr(CInt(cmpNextYear) - Kei_Seiyy)

                cmpNextYear = VB.Format(CInt(cmpNextYear), "00")
                cmpNextMonth = Mid$(Data_Read(8), 5, 2)                                                              '月
                cmpNextDay = Mid$(Data_Read(8), 7, 8)                                                                '日
                objNM(7, DATACNT - 1).Value = Wareki_NM & cmpNextYear & "年" & cmpNextMonth & "月" & cmpNextDay & "日"
            Else
                objNM(7, DATACNT - 1).Value = ""
            End If

        Loop

        If DATACNT > 0 Then
            Tbl_Sel_Set_1 = True
        Else
            Tbl_Sel_Set_1 = False
        End If

    End Function

    ''' <summary>
    ''' Copies fields to six columns without filtering; column 2 joins fields 8 and 9, and column 1
    ''' is written exactly as read.
    ''' </summary>
    Public Function Tbl_Sel_Set_2(ByVal objNM As Object, ByVal DB_KBN As String, ByVal DB_SET As String, ByVal SetSql As String) As String

        Dim DATACNT As Integer
        Dim ALLCNT() As String
        Dim MAX_CNT As Integer

        DATACNT = 0                     'データ取得カウント

        Dim Data_Read() As String = {} '読込みデータ

        Dim RET As Long                 'FAST用パラメータ
        RET = 0

        ALLCNT = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SetSql, "ガイド共通情報")
        MAX_CNT = UBound(ALLCNT)

        objNM.RowCount = DATACNT

        Do While ((ALLCNT(MAX_CNT) <> "EOF") And (ALLCNT(MAX_CNT) <> "ERR"))

            Data_Read = MltRead.DbIndxMltReadFuc(DB_KBN)

            If ((Data_Read(MAX_CNT) = "EOF") Or (Data_Read(MAX_CNT) = "ERR")) Then Exit Do

            DATACNT = DATACNT + 1
            objNM.RowCount = DATACNT

            'データをセット
            objNM(0, DATACNT - 1).Value = VB.Format(CInt(Data_Read(0)), "000000")
            objNM(1, DATACNT - 1).Value = Data_Read(1)
            objNM(2, DATACNT - 1).Value = Data_Read(8) & Data_Read(9)
            objNM(3, DATACNT - 1).Value = Data_Read(5)
            objNM(4, DATACNT - 1).Value = Data_Read(6)
            objNM(5, DATACNT - 1).Value = Data_Read(10)
        Loop

        If DATACNT > 0 Then
            Tbl_Sel_Set_2 = True
        Else
            Tbl_Sel_Set_2 = False
        End If

    End Function

    ''' <summary>
    ''' Uses the same layout as Tbl_Sel_Set_2, but keeps only rows whose fields 25 and 26 fall
    ''' within the bounds Ohnar_r(8) and Ohnar_r(9); Ohnar_tbl_read is called before the loop.
    ''' </summary>
    Public Function Tbl_Sel_Set_21(ByVal objNM As Object, ByVal DB_KBN As String, ByVal DB_SET As String, ByVal SetSql As String) As String

        Dim BEF_CMPKEY As String
        Dim DATACNT As Integer
        Dim ALLCNT() As String
        Dim MAX_CNT As Integer

        DATACNT = 0                     'データ取得カウント

        Dim Data_Read() As String = {} '読込みデータ

        Dim RET As Long                 'FAST用パラメータ
        RET = 0

        ' Holds the key of the last row written; it changes only when a row is accepted.
        BEF_CMPKEY = ""                 '前キー

        ALLCNT = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SetSql, "ガイド共通情報")
        MAX_CNT = UBound(ALLCNT)

        objNM.RowCount = DATACNT

        '### 2016/10/12 ADD START ####
        'テーブル読み込み（ガイド追加）
        Call Ohnar_tbl_read(DB_KBN, DB_SET)
        '### 2016/10/12 ADD E N D ####

        Do While ((ALLCNT(MAX_CNT) <> "EOF") And (ALLCNT(MAX_CNT) <> "ERR"))

            Data_Read = MltRead.DbIndxMltReadFuc(DB_KBN)

            If ((Data_Read(MAX_CNT) = "EOF") Or (Data_Read(MAX_CNT) = "ERR")) Then Exit Do

            ' A row passes when either field reaches the lower bound, either field is within the
            ' upper bound, and its key differs from the previous accepted row. Only adjacent
            ' repeats are dropped, so keys A, A, B, A show as A, B, A.
            If ((((Data_Read(25) >= Ohnar_r(8)) Or (Data_Read(26) >= Ohnar_r(8))) And ((Data_Read(25) <= Ohnar_r(9)) Or (Data_Read(26) <= Ohnar_r(9)))) AndAlso (BEF_CMPKEY <> Data_Read(0))) Then
                BEF_CMPKEY = Data_Read(0)
                DATACNT = DATACNT + 1
                objNM.RowCount = DATACNT

                'データをセット
                objNM(0, DATACNT - 1).Value = VB.Format(CInt(Data_Read(0)), "000000")
                objNM(1, DATACNT - 1).Value = Data_Read(1)
                objNM(2, DATACNT - 1).Value = Data_Read(8) & Data_Read(9)
                objNM(3, DATACNT - 1).Value = Data_Read(5)
                objNM(4, DATACNT - 1).Value = Data_Read(6)
                objNM(5, DATACNT - 1).Value = Data_Read(10)

            End If
        Loop

        If DATACNT > 0 Then
            Tbl_Sel_Set_21 = True
        Else
            Tbl_Sel_Set_21 = False
        End If

    End Function
#End Region
End Class
