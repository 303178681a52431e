' Fills on-screen lists from database queries. Each of the four functions opens a multi-record
' read with MltRead.DbIndxMltRadeOpenFnc, then calls MltRead.DbIndxMltReadFuc again and again,
' writing one grid row per record until the last array element reads EOF or ERR. The grid is
' passed as Object and reached by late binding (RowCount, the cell indexer, Value), which Option
' Strict Off permits. The functions differ only in which fields they copy and how they format
' codes, numbers and yyyyMMdd dates. The two that show dates call SysCon_tbl_read first, then use
' Kei_Seiyy with an era name.
Option Strict Off
Option Explicit On

Imports GarneNo.ClassDbIndxMltRade

Partial Public Class GaidoSetProc
#Region "＜＜＜＜＜　処理データ取得　＞＞＞＞＞"
    '====================================================================
    '　処理名：検索データ取得
    '--------------------------------------------------------------------
    '　機能：検索データを取得し、一覧に格納する。
    '
    '　引数：objNM ：表示先一覧
    '　　　：DB_KBN：DB区分
    '　　　：DB_SET：DB設定
    '　　　：SetSql：検索SQL
    '
    '　戻値：True :データ取得成功
    '　　　：False:データ取得失敗
    '====================================================================
    Function Tbl_Sel_Set_3(ByVal objNM As Object, ByVal DB_KBN As String, ByVal DB_SET As String, ByVal SetSql As String) As String
        ' The return type is String, so the Boolean result reaches the caller as the text True or
        ' False.
        Dim ArrDsp() As String
        Dim Cnt As Integer
        Dim iCntMAX As Integer
        Dim iBreakKey As Long

        Cnt = 0
        iBreakKey = 0

        ' The array from the open call is used only for its status slot and its length, and stored
        ' rows come only from the read calls in the loop. Because iCntMAX fixes the status
        ' position, every later record array must be at least as long, with EOF or ERR in that
        ' same slot.
        ArrDsp = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SetSql, "ガイド共通情報")
        iCntMAX = ArrDsp.Length() - 1

        ' Setting RowCount to zero empties the list before any row is added, so a search that
        ' finds no records leaves it blank.
        objNM.RowCount = Cnt

        '----------------------------------------
        'テーブル検索（先頭レコード）
        '----------------------------------------
        Do While (ArrDsp(iCntMAX) <> "EOF") And (ArrDsp(iCntMAX) <> "ERR")

            '----------------------------------------
            '   次レコード取得
            '----------------------------------------
            ArrDsp = MltRead.DbIndxMltReadFuc(DB_KBN)
            ' Leaving here before a row is added keeps the status array out of the list. If ERR
            ' arrives after some rows, those rows stay and the function still reports True.
            If (ArrDsp(iCntMAX) = "EOF") Or (ArrDsp(iCntMAX) = "ERR") Then

                Exit Do
            End If

            'データ格納
            Cnt = Cnt + 1
            ' The row count is raised first so that row Cnt - 1 exists when its cells are written;
            ' cells are addressed as (column, row).
            objNM.RowCount = Cnt
            ' For example, a key of "42" becomes "000042", while a non-numeric key makes CInt
            ' throw.
            objNM(0, Cnt - 1).Value = Format(CInt(ArrDsp(0)), "000000")
            objNM(1, Cnt - 1).Value = ArrDsp(1)

            ' The code text is compared numerically with the Integer cases, so "1" and "01" both
            ' get the 建物 label and codes outside 1 to 4 stay bare. For example, "2" becomes
            ' "2：駐車場".
            Select Case ArrDsp(1)
                Case 1
                    objNM(1, Cnt - 1).Value = objNM(1, Cnt - 1).Value + "：建物"
                Case 2
                    objNM(1, Cnt - 1).Value = objNM(1, Cnt - 1).Value + "：駐車場"
                Case 3
                    objNM(1, Cnt - 1).Value = objNM(1, Cnt - 1).Value + "：土地"
                Case 4
                    objNM(1, Cnt - 1).Value = objNM(1, Cnt - 1).Value + "：その他"
            End Select

            objNM(2, Cnt - 1).Value = ArrDsp(2)
            ' The second code uses the same scheme, with only 1 and 2 labelled.
            Select Case ArrDsp(2)
                Case 1
                    objNM(2, Cnt - 1).Value = objNM(2, Cnt - 1).Value + "：部屋"
                Case 2
                    objNM(2, Cnt - 1).Value = objNM(2, Cnt - 1).Value + "：駐車場"
            End Select

            objNM(3, Cnt - 1).Value = ArrDsp(3)

        Loop

        'データ返却フラグ
        If Cnt > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    '====================================================================
    '　処理名：検索データ取得
    '--------------------------------------------------------------------
    '　機能：検索データを取得し、一覧に格納する。
    '
    '　引数：objNM ：表示先一覧
    '　　　：DB_KBN：DB区分
    '　　　：DB_SET：DB設定
    '　　　：SetSql：検索SQL
    '
    '　戻値：True :データ取得成功
    '　　　：False:データ取得失敗
    '====================================================================
    Function Tbl_Sel_Set_4(ByVal objNM As Object, ByVal DB_KBN As String, ByVal DB_SET As String, ByVal SetSql As String) As String
        ' Builds a three-column list of key, amount and date, taken from fields 3 to 5 of each
        ' record.
        Dim ArrDsp() As String
        Dim Cnt As Integer
        Dim iCntMAX As Integer
        Dim iBreakKey As Long
        Dim UkeYmd_s As String
        Dim UkeYmd_n As String
        Dim UkeYmd_W As String

        Cnt = 0
        iBreakKey = 0

        ArrDsp = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SetSql, "ガイド共通情報")
        iCntMAX = ArrDsp.Length() - 1

        objNM.RowCount = Cnt

        ' Runs once, after the read is opened and before any row's date is formatted with
        ' Kei_Seiyy and Wareki_NM.
        SysCon_tbl_read(DB_KBN, DB_SET)

        '----------------------------------------
        'テーブル検索（先頭レコード）
        '----------------------------------------
        Do While (ArrDsp(iCntMAX) <> "EOF") And (ArrDsp(iCntMAX) <> "ERR")

            '----------------------------------------
            '   次レコード取得
            '----------------------------------------
            ArrDsp = MltRead.DbIndxMltReadFuc(DB_KBN)
            If (ArrDsp(iCntMAX) = "EOF") Or (ArrDsp(iCntMAX) = "ERR") Then

                Exit Do
            End If

            'データ格納
            Cnt = Cnt + 1
            objNM.RowCount = Cnt
            objNM(0, Cnt - 1).Value = Format(CInt(ArrDsp(3)), "000000")
            ' For example, an amount of "1234.5" displays as "1,234.50".
            objNM(1, Cnt - 1).Value = Format(CDbl(ArrDsp(4)), "#,##0.00")

            ' An all-zero date leaves the cell blank, and any other value is read as yyyyMMdd.
            If ArrDsp(5) = "00000000" Then
                objNM(2, Cnt - 1).Value = ""
            Else
                '年号取得
                UkeYmd_s = Mid(ArrDsp(5), 1, 4)
                ' For example, with Kei_Seiyy at 2000, "20230405" gives year 23 and month "04".
                ' Mid from position 7 takes the rest of the string, "05", so the cell reads
                ' Wareki_NM & "23年04月05日".
                UkeYmd_s = CStr(CInt(UkeYmd_s) - Kei_Seiyy)
                UkeYmd_s = Format(CInt(UkeYmd_s), "00")
                UkeYmd_n = Mid(ArrDsp(5), 5, 2)
                UkeYmd_W = Mid(ArrDsp(5), 7, 8)
                '元号和暦
                objNM(2, Cnt - 1).Value = Wareki_NM & UkeYmd_s & "年" & UkeYmd_n & "月" & UkeYmd_W & "日"
            End If
        Loop

        'データ返却フラグ
        If Cnt > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    '====================================================================
    '　処理名：検索データ取得
    '--------------------------------------------------------------------
    '　機能：検索データを取得し、一覧に格納する。
    '
    '　引数：objNM ：表示先一覧
    '　　　：DB_KBN：DB区分
    '　　　：DB_SET：DB設定
    '　　　：SetSql：検索SQL
    '
    '　戻値：True :データ取得成功
    '　　　：False:データ取得失敗
    '====================================================================
    Function Tbl_Sel_Set_5(ByVal objNM As Object, ByVal DB_KBN As String, ByVal DB_SET As String, ByVal SetSql As String) As String
        ' Builds a two-column list of a two-digit code and its text.
        Dim ArrDsp() As String
        Dim Cnt As Integer
        Dim iCntMAX As Integer
        Dim iBreakKey As Long

        Cnt = 0
        iBreakKey = 0

        ArrDsp = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SetSql, "ガイド共通情報")
        iCntMAX = ArrDsp.Length() - 1

        objNM.RowCount = Cnt

        '----------------------------------------
        'テーブル検索（先頭レコード）
        '----------------------------------------
        Do While (ArrDsp(iCntMAX) <> "EOF") And (ArrDsp(iCntMAX) <> "ERR")

            '----------------------------------------
            '   次レコード取得
            '----------------------------------------
            ArrDsp = MltRead.DbIndxMltReadFuc(DB_KBN)
            If (ArrDsp(iCntMAX) = "EOF") Or (ArrDsp(iCntMAX) = "ERR") Then

                Exit Do
            End If

            'データ格納
            Cnt = Cnt + 1
            objNM.RowCount = Cnt
            ' For example, "7" becomes "07", and field 1 is copied as is.
            objNM(0, Cnt - 1).Value = Format(CInt(ArrDsp(0)), "00")
            objNM(1, Cnt - 1).Value = ArrDsp(1)
        Loop

        'データ返却フラグ
        If Cnt > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    '====================================================================
    '　処理名：検索データ取得
    '--------------------------------------------------------------------
    '　機能：検索データを取得し、一覧に格納する。
    '
    '　引数：objNM ：表示先一覧
    '　　　：DB_KBN：DB区分
    '　　　：DB_SET：DB設定
    '　　　：SetSql：検索SQL
    '
    '　戻値：True :データ取得成功
    '　　　：False:データ取得失敗
    '====================================================================
    Function Tbl_Sel_Set_6(ByVal objNM As Object, ByVal DB_KBN As String, ByVal DB_SET As String, ByVal SetSql As String) As String
        ' Builds a five-column list: record key, labelled kind, six-digit number, a start-to-end
        ' period and a two-digit value.
        Dim ArrDsp() As String
        Dim Cnt As Integer
        Dim iCntMAX As Integer
        Dim iBreakKey As Long

        Dim Times_m As String
        Dim Times_d As String
        Dim Times_y As String
        Dim UkeYmd_s As String
        Dim UkeYmd_n As String
        Dim UkeYmd_W As String

        Cnt = 0
        iBreakKey = 0

        ArrDsp = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SetSql, "ガイド共通情報")
        iCntMAX = ArrDsp.Length() - 1

        objNM.RowCount = Cnt

        ' Like Tbl_Sel_Set_4, this runs once before any row's dates use Kei_Seiyy and Wareki_NM_r.
        SysCon_tbl_read(DB_KBN, DB_SET)

        '----------------------------------------
        'テーブル検索（先頭レコード）
        '----------------------------------------
        Do While (ArrDsp(iCntMAX) <> "EOF") And (ArrDsp(iCntMAX) <> "ERR")

            '----------------------------------------
            '   次レコード取得
            '----------------------------------------
            ArrDsp = MltRead.DbIndxMltReadFuc(DB_KBN)
            If (ArrDsp(iCntMAX) = "EOF") Or (ArrDsp(iCntMAX) = "ERR") Then

                Exit Do
            End If

            'データ格納
            Cnt = Cnt + 1
            objNM.RowCount = Cnt
            objNM(0, Cnt - 1).Value = ArrDsp(0)
            objNM(1, Cnt - 1).Value = ArrDsp(1)

            ' Field 1 gets the 部屋 or 駐車場 label through numeric comparison, and other codes stay
            ' bare.
            Select Case ArrDsp(1)
                Case 1
                    objNM(1, Cnt - 1).Value = objNM(1, Cnt - 1).Value + "：部屋"
                Case 2
                    objNM(1, Cnt - 1).Value = objNM(1, Cnt - 1).Value + "：駐車場"
            End Select

            ' CLng accepts keys wider than Integer. For example, "42" shows as "000042".
            objNM(2, Cnt - 1).Value = Format(CLng(ArrDsp(6)), "000000")

            '開始和暦取得
            UkeYmd_s = Mid(ArrDsp(3), 1, 4)
            ' Fields 3 and 4 hold the start and end dates as yyyyMMdd. They are converted the same
            ' way as in Tbl_Sel_Set_4 but written as Wareki_NM_r.yy/MM/dd.
            UkeYmd_s = CStr(CInt(UkeYmd_s) - Kei_Seiyy)
            UkeYmd_s = Format(CInt(UkeYmd_s), "00")
            UkeYmd_n = Mid(ArrDsp(3), 5, 2)
            UkeYmd_W = Mid(ArrDsp(3), 7, 8)
            '元号和暦
            objNM(3, Cnt - 1).Value = Wareki_NM_r & "." & UkeYmd_s & "/" & UkeYmd_n & "/" & UkeYmd_W & " ～ "

            '終了和暦取得
            Times_y = Mid(ArrDsp(4), 1, 4)
            ' The period cell is built in two steps: the start text ends with " ～ ", and the end
            ' date is then appended. For example, with Kei_Seiyy at 2000, "20230401" and
            ' "20240331" give Wareki_NM_r & ".23/04/01 ～ " & Wareki_NM_r & ".24/03/31".
            Times_y = CStr(CInt(Times_y) - Kei_Seiyy)
            Times_y = Format(CInt(Times_y), "00")
            Times_m = Mid(ArrDsp(4), 5, 2)
            Times_d = Mid(ArrDsp(4), 7, 8)
            '元号和暦
            objNM(3, Cnt - 1).Value = objNM(3, Cnt - 1).Value + Wareki_NM_r + "." + Times_y + "/" + Times_m + "/" + Times_d

            ' Field 5 is shown as two digits. For example, "3" becomes "03".
            objNM(4, Cnt - 1).Value = Format(CInt(ArrDsp(5)), "00")

        Loop

        'データ返却フラグ
        If Cnt > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
#End Region

End Class
