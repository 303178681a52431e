' Revokes a rental contract cancellation and rebuilds the payment schedule. File_DEL_UP_Proc
' checks the three key text boxes through ToSqlNumber and opens the database. It then clears the
' cancellation date on the contract header, updates the vacancy date on the property detail row
' and deletes the schedule rows for one processing month. Next it calls TinKeyDtl_tbl_read, which
' fills the shared KIN_NM, KIN_NM_CD, KIN_Gaku and DT2_* arrays, and inserts new schedule rows
' month by month from those arrays. It expects read_T_Hed, SysCon_r, UP_YMD and UP_TIME to be
' loaded beforehand, and it writes the next schedule number back to system control at the end.
Partial Public Class YK1I03F
    Inherits System.Windows.Forms.Form

    ' クラス初期化

    'データベース区分
    'データベース設定
    '更新日付
    '更新時間数

    'システムコントロール情報
    '賃貸契約ヘッダー情報

    Private Function File_DEL_UP_Proc() As Object
        Dim WK_Date_S As Date
        Dim WK_Date_E As Date
        Dim INS_FLG As String
        Dim ZEI_Total As Double
        Dim ZEI_Calc As Double
        Dim WK_YY As String = ""
        Dim WK_YYMM As String = ""
        Dim IDX As Integer
        Dim Rec_Cnt As Integer
        Dim WK_Kingaku As String
        Dim ST_YY As String = ""
        Dim ST_MM As String = ""
        Dim ED_YY As String = ""
        Dim ED_MM As String = ""
        Dim Data_Kbn As Double = 0
        Dim NYU_No As Double = 0
        Dim Buken_r() As String
        Dim Max_r() As String
        Dim SqlMax As String = ""
        Dim SqlStr As String = ""
        Dim ZEI_Gaku As Double
        Dim Max_YM As String = ""
        Dim SYORI_YM As String = ""
        Dim NYU_YM As String = ""
        Dim UpSql As String = ""
        Dim ZEINUKI As Integer
        Dim BUKEN_CD As String = ""
        Dim KASHI_KBN As String = ""
        Dim KEIYAKU_NO As String = ""

        WK_YY = CStr(CInt(Text_YY.Text) + Kei_Seiyy)
        ' Builds a six-character year-month from the offset year and the month box, e.g. year 2024
        ' and month 4 give "202404".
        WK_YYMM = Format(CInt(WK_YY), "0000") & Format(CInt(Text_MM.Text), "00")

        ' Each key is parsed as an invariant-culture decimal and written back out, so only numeric
        ' text is placed in the unquoted SQL conditions below; any failure returns False before
        ' the database is opened.
        If Not ToSqlNumber(Text_BukenCD.Text, BUKEN_CD) OrElse
           Not ToSqlNumber(Text_KashiKbn.Text, KASHI_KBN) OrElse
           Not ToSqlNumber(Text_KeiYakuNo.Text, KEIYAKU_NO) Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(物件デｨテール１情報)")
            Return False
        End If

        'データベースOPEN
        If Not CBool(MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET)) Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            Return False
        End If

        '賃貸契約ヘッダー情報の解約日クリア
        UpSql = ""
        ' The header row is keyed by contract number read_T_Hed(0) and renewal count
        ' read_T_Hed(1); its cancellation date is overwritten with '00000000', the same
        ' placeholder later stored in 入金日.
        UpSql &= "UPDATE 賃貸契約ヘッダー情報 SET "
        UpSql &= " 解約日 = '00000000', "
        UpSql = UpSql & " ＵＰＤ日付 = '" & UP_YMD & "', "
        UpSql = UpSql & " ＵＰＤ時間 = '" & UP_TIME & "' "
        UpSql &= " WHERE "
        UpSql = UpSql & " 賃貸契約№ = " & read_T_Hed(0) & " AND "
        UpSql = UpSql & " 更新回数 = " & read_T_Hed(1)
        If Not CBool(MltIO.DbIndxMltKouFuc(DB_KBN, UpSql)) Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
            Return False
        End If

        '物件デｨテール１情報READ
        SqlStr = ""
        SqlStr = "SELECT * FROM 物件デｨテール１情報 WHERE "
        SqlStr = SqlStr & "物件コード = " & BUKEN_CD & " AND "
        SqlStr = SqlStr & "貸付区分 = " & KASHI_KBN & " AND "
        SqlStr = SqlStr & " 契約№ = " & KEIYAKU_NO
        SqlStr &= " ORDER BY 物件コード"
        Buken_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlStr, "物件デｨテール１情報", "")
        Rec_Cnt = Buken_r.Length - 1
        ' The read result ends in "EOF" or "ERR" when there is no row or the read fails; the
        ' method then closes and returns True, skipping the vacancy update, the deletion and the
        ' regeneration.
        If Buken_r(Rec_Cnt) = "EOF" Or Buken_r(Rec_Cnt) = "ERR" Then
            MltIO.DbIndxMltKouCloseFuc(DB_KBN)
            Return True
        End If

        '空室年月日更新
        If read_T_Hed(10) >= Buken_r(5) Then
            UpSql = ""
            UpSql &= "UPDATE 物件デｨテール１情報 SET "
            UpSql = UpSql & " 空室年月日 = '" & read_T_Hed(10) & "', "
            UpSql = UpSql & " ＵＰＤ日付 = '" & UP_YMD & "', "
            UpSql = UpSql & " ＵＰＤ時間 = '" & UP_TIME & "' "
            UpSql &= " WHERE "
            UpSql = UpSql & " 物件コード = " & BUKEN_CD & " AND "
            UpSql = UpSql & " 貸付区分 = " & KASHI_KBN & " AND "
            UpSql = UpSql & " 契約№ = " & KEIYAKU_NO
            If Not CBool(MltIO.DbIndxMltKouFuc(DB_KBN, UpSql)) Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
                Return False
            End If
        End If

        '入金予定情報削除
        UpSql = ""
        ' Deletes only the rows whose processing month equals the first six characters of
        ' read_T_Hed(13), e.g. "20240415" gives 202404.
        UpSql = "DELETE FROM 入金予定情報 WHERE "
        UpSql = UpSql & "賃貸契約№ = " & read_T_Hed(0) & " AND "
        UpSql = UpSql & "更新回数 = " & read_T_Hed(1) & " AND "
        UpSql = UpSql & "処理月 = " & Mid(read_T_Hed(13), 1, 6) & " "
        If Not CBool(MltIO.DbIndxMltKouFuc(DB_KBN, UpSql)) Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
            Return False
        End If

        '賃貸契約ディテール情報READ
        If TinKeyDtl_tbl_read() = False Then
            MltIO.DbIndxMltKouRollbackFuc(DB_KBN)
            Return False
        End If

        ' read_T_Hed(8) picks the month range. With 1, start "20240401" and end "20250331" become
        ' 2024-03-01 to 2025-02-01, and the processing month runs one month after the due month.
        ' With 2, both months are used unchanged.
        Select Case Val(read_T_Hed(8))
            Case 1
                ST_YY = Mid(read_T_Hed(9), 1, 4)
                ST_MM = Mid(read_T_Hed(9), 5, 2)
                ED_YY = Mid(read_T_Hed(10), 1, 4)
                ED_MM = Mid(read_T_Hed(10), 5, 2)
                WK_Date_S = New Date(CInt(ST_YY), CInt(ST_MM), 1)
                WK_Date_S = WK_Date_S.AddMonths(-1)
                WK_Date_E = New Date(CInt(ED_YY), CInt(ED_MM), 1)
                WK_Date_E = WK_Date_E.AddMonths(-1)
            Case 2
                ST_YY = Mid(read_T_Hed(9), 1, 4)
                ST_MM = Mid(read_T_Hed(9), 5, 2)
                ED_YY = Mid(read_T_Hed(10), 1, 4)
                ED_MM = Mid(read_T_Hed(10), 5, 2)
                WK_Date_S = New Date(CInt(ST_YY), CInt(ST_MM), 1)
                WK_Date_E = New Date(CInt(ED_YY), CInt(ED_MM), 1)
        End Select

        Data_Kbn = 0
        ' Schedule numbers continue from SysCon_r(20); this counter is saved again after the loop.
        NYU_No = CDbl(SysCon_r(20))

        '入金予定年月の最大値
        SqlMax = "SELECT MAX(入金予定年月) FROM 入金予定情報 WHERE "
        SqlMax = SqlMax & "賃貸契約№ = " & read_T_Hed(0) & " AND "
        SqlMax = SqlMax & "更新回数 = " & read_T_Hed(1)
        Max_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlMax, "入金予定情報", "")
        IDX = Max_r.Length - 1
        If Max_r(IDX) <> "EOF" And Max_r(IDX) <> "ERR" Then
            Max_YM = Max_r(0)
        Else
            Max_YM = "00000000"
        End If

        '入金予定情報作成
        Do While WK_Date_S <= WK_Date_E
            IDX = 0
            ' Data_Kbn is 1 for the first period and stays at 2 for all later ones; it chooses
            ' between the DT2_ADD_KBN and DT2_TUJ_KBN flags.
            Data_Kbn += 1
            If Data_Kbn = 3 Then
                Data_Kbn = 2
            End If
            NYU_YM = Mid(Format(WK_Date_S, "yyyyMMdd"), 1, 6)
            If CInt(read_T_Hed(8)) = 1 Then
                SYORI_YM = Mid(Format(WK_Date_S.AddMonths(1), "yyyyMMdd"), 1, 6)
            Else
                SYORI_YM = Mid(Format(WK_Date_S, "yyyyMMdd"), 1, 6)
            End If
            ZEI_Total = 0
            ' Walks the loaded detail lines until the first empty name, which TinKeyDtl_tbl_read
            ' leaves after the last loaded line.
            Do While KIN_NM(IDX) <> ""
                WK_Kingaku = KIN_Gaku(IDX)
                INS_FLG = "ON"
                ' A flag of "0" zeroes the amount and clears INS_FLG, so that line is not inserted
                ' for this period.
                If Data_Kbn = 1 Then
                    If DT2_ADD_KBN(IDX) = "0" Then
                        WK_Kingaku = "0"
                        INS_FLG = ""
                    End If
                Else
                    If DT2_TUJ_KBN(IDX) = "0" Then
                        WK_Kingaku = "0"
                        INS_FLG = ""
                    End If
                End If

                '消費税計算
                If KIN_NM_CD(IDX) <> "19" Then
                    If read_T_Hed(22) = "0" Or KIN_NM_CD(IDX) = "6" Or KIN_NM_CD(IDX) = "7" Or KIN_NM_CD(IDX) = "17" Then
                        ZEINUKI = CInt(CDbl(WK_Kingaku))
                        ZEI_Gaku = 0
                    ElseIf read_T_Hed(22) = "1" Then
                        ' Tax-inclusive split: with rate SysCon_r(22)=0.1 and SysCon_r(23)=0,
                        ' 11000/(1.1*100)*(0.1*100) gives 1000 tax and 10000 net. SysCon_r(23)/10
                        ' is added before Fix, e.g. 5 adds 0.5.
                        ZEI_Calc = CDbl(WK_Kingaku) / ((CDbl(SysCon_r(22)) + 1) * 100) * (CDbl(SysCon_r(22)) * 100) + CDbl(SysCon_r(23)) / 10
                        ZEI_Gaku = Fix(ZEI_Calc)
                        ZEINUKI = CInt(CDbl(WK_Kingaku) - ZEI_Gaku)
                    Else
                        ' Tax is added on top: 10000*0.1 gives 1000 tax, and the stored amount
                        ' becomes 11000.
                        ZEI_Calc = CDbl(WK_Kingaku) * CDbl(SysCon_r(22)) + CDbl(SysCon_r(23)) / 10
                        ZEI_Gaku = Fix(ZEI_Calc)
                        ZEINUKI = CInt(CDbl(WK_Kingaku))
                        WK_Kingaku = CStr(ZEINUKI + ZEI_Gaku)
                    End If
                    ZEI_Total += ZEI_Gaku
                Else
                    ZEINUKI = CInt(ZEI_Total)
                    ZEI_Gaku = 0
                    WK_Kingaku = CStr(CInt(ZEI_Total))
                End If

                UpSql = ""
                UpSql = "INSERT INTO 入金予定情報( "
                UpSql &= "入金予定№,"
                UpSql &= "賃貸契約№,"
                UpSql &= "更新回数,"
                UpSql &= "処理月,"
                UpSql &= "管理項目コード,"
                UpSql &= "契約者№,"
                UpSql &= "物件コード,"
                UpSql &= "物件区分,"
                UpSql &= "貸付区分,"
                UpSql &= "契約№,"
                UpSql &= "管理項目名,"
                UpSql &= "入金予定金額,"
                UpSql &= "入金処理表示順番,"
                UpSql &= "入金予定年月,"
                UpSql &= "入金日,"
                UpSql &= "入金口座,"
                UpSql &= "データ区分,"
                UpSql &= "預かり金,"
                UpSql &= "入金金額,"
                UpSql &= "入金完了区分,"
                UpSql &= "ＵＰＤ日付,"
                UpSql &= "ＵＰＤ時間, "
                UpSql &= "税抜き金額, "
                UpSql &= "消費税金額, "
                UpSql &= "消費税区分) "
                UpSql &= "VALUES("
                UpSql = UpSql & CStr(NYU_No) & ","
                UpSql = UpSql & read_T_Hed(0) & ","
                UpSql = UpSql & read_T_Hed(1) & ","
                UpSql = UpSql & SYORI_YM & ","
                UpSql = UpSql & KIN_NM_CD(IDX) & ","
                UpSql = UpSql & read_T_Hed(2) & ","
                UpSql = UpSql & read_T_Hed(3) & ","
                UpSql = UpSql & read_T_Hed(4) & ","
                UpSql = UpSql & read_T_Hed(5) & ","
                UpSql = UpSql & read_T_Hed(6) & ","
                ' The item name is the only quoted text value, with single quotes doubled; the
                ' other values go in as numeric literals.
                UpSql = UpSql & "'" & Replace(KIN_NM(IDX), "'", "''") & "',"
                UpSql = UpSql & WK_Kingaku & ","
                UpSql = UpSql & DT2_DSP_ITI(IDX) & ","
                UpSql = UpSql & NYU_YM & ","
                UpSql &= "'00000000',"
                UpSql = UpSql & read_T_Hed(11) & ","
                UpSql = UpSql & CStr(Data_Kbn) & ","
                UpSql &= "0,"
                UpSql &= "0,"
                UpSql &= "0,"
                UpSql = UpSql & "'" & UP_YMD & "',"
                UpSql = UpSql & "'" & UP_TIME & "',"
                UpSql = UpSql & Format(ZEINUKI, "#0") & ","
                UpSql = UpSql & Format(CInt(ZEI_Gaku), "#0") & ","
                UpSql = UpSql & read_T_Hed(22) & ")"
                ' NYU_No advances only when a row is really inserted, so the stored numbers stay
                ' consecutive.
                If NYU_YM >= Max_YM AndAlso INS_FLG = "ON" Then
                    If Not CBool(MltIO.DbIndxMltKouFuc(DB_KBN, UpSql)) Then
                        OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                        Return False
                    End If
                    NYU_No += 1
                End If
                IDX += 1
            Loop
            WK_Date_S = WK_Date_S.AddMonths(CInt(read_T_Hed(15)))
        Loop

        'システムコントロール情報の入金予定№更新
        UpSql = ""
        ' Stores the next unused schedule number in the system control row with ＫＥＹ 1, so later
        ' runs continue from it.
        UpSql &= "UPDATE システムコントロール情報 SET "
        UpSql = UpSql & " 入金予定№ = " & CStr(NYU_No) & " "
        UpSql &= " WHERE "
        UpSql &= " ＫＥＹ = 1"
        If Not CBool(MltIO.DbIndxMltKouFuc(DB_KBN, UpSql)) Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
            Return False
        End If

        'データベースCLOSE
        If Not CBool(MltIO.DbIndxMltKouCloseFuc(DB_KBN)) Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' NumberStyles.Number accepts surrounding spaces, a sign, group separators and a decimal
    ''' point, e.g. " 1,200 " becomes "1200". Empty or non-numeric text returns False and leaves
    ''' Result unchanged.
    ''' </summary>
    Private Function ToSqlNumber(ByVal Value As String, ByRef Result As String) As Boolean
        Dim Num As Decimal
        If Not Decimal.TryParse(Value, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, Num) Then
            Return False
        End If
        Result = Num.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Return True
    End Function

    ''' <summary>
    ''' Opens a multi-row read ordered by property, lending type, contract and display position, and
    ''' returns False when the open result ends in "EOF" or "ERR". Rec_Cnt is taken from that first
    ''' array and reused as the marker position for every row fetched afterwards.
    ''' </summary>
    Private Function TinKeyDtl_tbl_read() As Object
        Dim Rec_Cnt As Integer
        Dim Dtl_r() As String
        Dim SqlStr As String
        Dim Cnt As Long = 0

        SqlStr = "SELECT * FROM 賃貸契約ディテール情報 "
        SqlStr = SqlStr & " WHERE 賃貸契約№ = " & read_T_Hed(0) & " AND "
        SqlStr = SqlStr & " 更新回数 = " & read_T_Hed(1)
        SqlStr &= " ORDER BY 物件コード,貸付区分,契約№,表示位置"
        Dtl_r = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SqlStr, "賃貸契約ディテール情報")
        Rec_Cnt = Dtl_r.Length - 1

        ' Clears the first ten slots so that the empty name after the last loaded row ends the
        ' caller's loop and no entry from an earlier read carries over.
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
        KIN_Gaku(0) = CStr(0)
        KIN_Gaku(1) = CStr(0)
        KIN_Gaku(2) = CStr(0)
        KIN_Gaku(3) = CStr(0)
        KIN_Gaku(4) = CStr(0)
        KIN_Gaku(5) = CStr(0)
        KIN_Gaku(6) = CStr(0)
        KIN_Gaku(7) = CStr(0)
        KIN_Gaku(8) = CStr(0)
        KIN_Gaku(9) = CStr(0)

        If Dtl_r(Rec_Cnt) <> "EOF" And Dtl_r(Rec_Cnt) <> "ERR" Then
            Do Until Dtl_r(Rec_Cnt) = "EOF" Or Dtl_r(Rec_Cnt) = "ERR"
                ' Each call fetches the next row: field 8 is the name, 2 the code, 10 the display
                ' position, 11 to 13 the flags and 9 the amount.
                Dtl_r = MltRead.DbIndxMltReadFuc(DB_KBN)
                If Dtl_r(Rec_Cnt) = "EOF" Or Dtl_r(Rec_Cnt) = "ERR" Then
                    Exit Do
                End If
                KIN_NM(Cnt) = Dtl_r(8)
                KIN_NM_CD(Cnt) = Dtl_r(2)
                DT2_DSP_ITI(Cnt) = Dtl_r(10)
                DT2_ADD_KBN(Cnt) = Dtl_r(11)
                DT2_TUJ_KBN(Cnt) = Dtl_r(12)
                DT2_KOU_KBN(Cnt) = Dtl_r(13)
                ' Passing the amount through CDbl and CStr keeps it in numeric form for the CDbl
                ' calls in the tax calculation.
                KIN_Gaku(Cnt) = CStr(CDbl(Dtl_r(9)))
                Cnt += 1
            Loop
        Else
            Return False
        End If

        Return True
    End Function

End Class
