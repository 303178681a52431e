' Fills a late-bound grid object, addressed as objNM(column, row) and using RowCount and Rows,
' from rows that MltRead returns for a caller-supplied SQL statement. It reports success as the
' string "True" or "False". Each Tbl_Sel_Set method clears the grid, opens the read, and then
' calls SysCon_tbl_read so that Kei_Seiyy, Wareki_NM and Wareki_NM_r are loaded before any date is
' converted. Rows are then fetched one at a time until the last element of the returned array
' holds "EOF" or "ERR". Ohnar_tbl_read and SysCon_tbl_read share one single-record pattern against
' MstRead, keyed on ＫＥＹ = 1.
Partial Public Class GaidoSetProc

    '***************************************************************
    '*  処理概要    :
    '*  引数　　　　:    ByVal objNM As Object ,ByVal DB_KBN As String
    '*　　　　　　:    ByVal DB_SET As String ,ByVal SetSql As String
    '*  戻り値      :
    '*　　　　　　:    False : NG
    '*
    '*  備考        :
    '*
    '***************************************************************
    Public Function Tbl_Sel_Set_9(ByVal objNM As Object, ByVal DB_KBN As String, ByVal DB_SET As String, ByVal SetSql As String) As String

        Dim intRowCount As Integer = 0

        Dim lngCount As Long
        Dim lngCT As Long = 0
        lngCount = 0

        '***************** 共通情報の読込

        Dim VstrGD_r() As String = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SetSql, "ガイド共通情報")
        ' The status slot index comes from the array the open call returns and is reused for every
        ' later read, so each read must return an array at least this long.
        Dim WstrGD_ra As Integer = VstrGD_r.Length - 1

        objNM.RowCount = 0              ' 行数指定

        Call SysCon_tbl_read(DB_KBN, DB_SET)

        ' The open result only decides whether the loop starts. Every displayed row comes from the
        ' DbIndxMltReadFuc call inside the loop, and the check right after that call stops before
        ' an EOF or ERR array reaches the grid.
        Do While (Not VstrGD_r(WstrGD_ra) = "EOF" And Not VstrGD_r(WstrGD_ra) = "ERR")

            VstrGD_r = MltRead.DbIndxMltReadFuc(DB_KBN)

            If VstrGD_r(WstrGD_ra) = "EOF" Or VstrGD_r(WstrGD_ra) = "ERR" Then
                Exit Do
            End If

            intRowCount = intRowCount + 1
            ' RowCount is raised by one before any cell is filled, so row index intRowCount - 1
            ' exists when it is written.
            objNM.RowCount = intRowCount 'レコードの件数をセット

            'No.
            lngCount = lngCount + 1
            ' This is a running number starting at 1; for example, the seventh row shows "0007".
            objNM(0, intRowCount - 1).Value = Format(lngCount, "0000")

            Dim Month As String     ' 月(MM)
            Dim Day As String       ' 日(DD)

            Dim strDATE As String

            '年月日
            If Val(VstrGD_r(0)) <> 0 Then

                ' Field 0 is split by position. With "20240315" and Kei_Seiyy 2018, the year
                ' becomes 2024 - 2018 = 6, shown as "06", with Month "03" and Day "15", because
                ' Mid from position 7 takes the rest of the string. If SysCon_tbl_read failed,
                ' Kei_Seiyy is 0 and the four-digit year is kept.
                strDATE = Mid(VstrGD_r(0), 1, 4)

                strDATE = CStr(CInt(strDATE) - Kei_Seiyy)
                strDATE = Format(CInt(strDATE), "00")
                Month = Mid(VstrGD_r(0), 5, 2)
                Day = Mid(VstrGD_r(0), 7, 8)

                objNM(1, intRowCount - 1).Value = Wareki_NM & strDATE & "年" & Month & "月" & Day & "日"

            Else
                objNM(1, intRowCount - 1).Value = ""
            End If

            '区画
            objNM(2, intRowCount - 1).Value = VstrGD_r(1)

            '戸No.
            objNM(3, intRowCount - 1).Value = ""

            '処理名
            If VstrGD_r(10) = 1 And VstrGD_r(2) = 1 Then
                ' Fields 10 and 2 are compared as numbers. Field 10 = 1 with field 2 = 1 gives
                ' room. Field 10 = 1 with field 2 = 2, or field 10 = 2, gives parking. Field 10 =
                ' 3 gives land, and anything else leaves the cell blank.
                objNM(3, intRowCount - 1).Value = "部　屋"
            ElseIf VstrGD_r(10) = 1 And VstrGD_r(2) = 2 Then
                objNM(3, intRowCount - 1).Value = "駐車場"
            ElseIf VstrGD_r(10) = 2 Then
                objNM(3, intRowCount - 1).Value = "駐車場"
            ElseIf VstrGD_r(10) = 3 Then
                objNM(3, intRowCount - 1).Value = "土　地"
            Else
                objNM(3, intRowCount - 1).Value = ""
            End If


            '入金請求額
            objNM(4, intRowCount - 1).Value = Format(CInt(VstrGD_r(3)), "000000")
            '入金済額
            objNM(5, intRowCount - 1).Value = VstrGD_r(4)

            ' CInt throws on non-numeric text, so fields 3 and 6 through 9 must hold numbers.
            ' Field 4 is copied as text without conversion.
            objNM(6, intRowCount - 1).Value = Format(CInt(VstrGD_r(6)), "000000")

            objNM(7, intRowCount - 1).Value = Format(CInt(VstrGD_r(3)), "00")

            objNM(8, intRowCount - 1).Value = Format(CInt(VstrGD_r(7)), "000000")

            objNM(9, intRowCount - 1).Value = Format(CInt(VstrGD_r(8)), "000000")
            objNM(10, intRowCount - 1).Value = Format(CInt(VstrGD_r(9)), "00")

            '請求済
            If Not Format(CInt(VstrGD_r(5)), "00000000") = "00000000" Then
                ' Field 5 formats to "00000000" only when it is zero, so any nonzero value paints
                ' the whole row silver.
                objNM.Rows(intRowCount - 1).DefaultCellStyle.BackColor = Color.Silver
            End If

        Loop

        If intRowCount > 0 Then

            ' The Boolean is returned as text: "True" when at least one row was added, and "False"
            ' when the read gave none or stopped on ERR.
            Return CStr(True)
        Else

            Return CStr(False)
        End If

    End Function

    '***************************************************************
    '*  処理概要    :
    '*  引数　　　　:    ByVal objNM As Object ,ByVal DB_KBN As String
    '*　　　　　　:    ByVal DB_SET As String ,ByVal SetSql As String
    '*  戻り値      :
    '*　　　　　　:    False : NG
    '*
    '*  備考        :
    '*
    '***************************************************************
    Public Function Tbl_Sel_Set_10(ByVal objNM As Object, ByVal DB_KBN As String, ByVal DB_SET As String, ByVal SetSql As String) As String

        Dim intRowCount As Integer = 0

        Dim lngCount As Long
        Dim lngCT As Long = 0
        lngCount = 0

        '***************** 共通情報の読込

        Dim VstrGD_r() As String = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SetSql, "ガイド共通情報")
        Dim WstrGD_ra As Integer = VstrGD_r.Length - 1

        objNM.RowCount = 0              ' 行数指定

        Call SysCon_tbl_read(DB_KBN, DB_SET)

        Do While (Not VstrGD_r(WstrGD_ra) = "EOF" And Not VstrGD_r(WstrGD_ra) = "ERR")

            VstrGD_r = MltRead.DbIndxMltReadFuc(DB_KBN)

            If VstrGD_r(WstrGD_ra) = "EOF" Or VstrGD_r(WstrGD_ra) = "ERR" Then
                Exit Do
            End If

            intRowCount = intRowCount + 1
            objNM.RowCount = intRowCount 'レコードの件数をセット

            'No.
            lngCount = lngCount + 1

            Dim Wareki As String    ' 和暦
            Dim Month As String     ' 月(MM)
            Dim Day As String       ' 日(DD)

            Dim strDATE As String

            '年月日
            If Val(VstrGD_r(0)) <> 0 Then

                strDATE = Mid(VstrGD_r(0), 1, 4)

                ' Val is used here instead of CInt, so a non-numeric year prefix counts as 0
                ' rather than throwing.
                strDATE = CStr(Val(strDATE) - Kei_Seiyy)
                strDATE = Format(CInt(strDATE), "00")
                Month = Mid(VstrGD_r(0), 5, 2)
                Day = Mid(VstrGD_r(0), 7, 8)

                objNM(1, intRowCount - 1).Value = Wareki_NM & strDATE & "年" & Month & "月" & Day & "日"

            Else
                objNM(1, intRowCount - 1).Value = ""
            End If

            '請求ＣＤ
            objNM(0, intRowCount - 1).Value = VstrGD_r(0)

            '処理名
            objNM(1, intRowCount - 1).Value = ""
            ' Only "1" and "2" in field 1 produce a label; any other value leaves column 1 blank.
            Select Case VstrGD_r(1)
                Case "1"
                    objNM(1, intRowCount - 1).Value = "1:部　屋"
                Case "2"
                    objNM(1, intRowCount - 1).Value = "2:駐車場"
            End Select

            '入金額
            objNM(2, intRowCount - 1).Value = Format(CInt(VstrGD_r(2)), "000000")

            '消費税
            objNM(3, intRowCount - 1).Value = VstrGD_r(3)

            '軽減消費税
            objNM(4, intRowCount - 1).Value = VstrGD_r(4)

            ' These period dates are converted only when the start or end field holds a nonzero
            ' value.
            If Val(VstrGD_r(5)) <> 0 Then
            ' The period start uses the short era name Wareki_NM_r. With "20240401" and Kei_Seiyy
            ' 2018, the cell becomes Wareki_NM_r followed by "06/04/01 ～ ".
            Wareki = Mid(VstrGD_r(5), 1, 4)
            Wareki = CStr(CInt(Wareki) - Kei_Seiyy)
            Wareki = Format(CInt(Wareki), "00")
            Month = Mid(VstrGD_r(5), 5, 2)
            Day = Mid(VstrGD_r(5), 7, 8)
            objNM(5, intRowCount - 1).Value = Wareki_NM_r & Wareki & "/" & Month & "/" & Day & " ～ "
            Else
                objNM(5, intRowCount - 1).Value = " ～ "
            End If

            If Val(VstrGD_r(6)) <> 0 Then
            Wareki = Mid(VstrGD_r(6), 1, 4)
            Wareki = CStr(CInt(Wareki) - Kei_Seiyy)
            Wareki = Format(CInt(Wareki), "00")
            Month = Mid(VstrGD_r(6), 5, 2)
            Day = Mid(VstrGD_r(6), 7, 8)
            ' The end date is appended to the text built above. Column 5 therefore becomes " ～ "
            ' plus the end date when only the end is set, and stays "start ～ " when the end field
            ' is zero.
            objNM(5, intRowCount - 1).Value = objNM(5, intRowCount - 1).Value + Wareki_NM_r + Wareki + "/" + Month + "/" + Day
            End If

            'コースＣＤ
            objNM(6, intRowCount - 1).Value = Format(CInt(VstrGD_r(10)), "000000")

            '件名ＣＤ
            objNM(7, intRowCount - 1).Value = Format(CInt(VstrGD_r(11)), "00")

        Loop

        If intRowCount > 0 Then

            Return CStr(True)
        Else

            Return CStr(False)
        End If

    End Function

    '*******************************************************************************
    '   オーナー基本情報ＴＢＬ読込処理
    '　引数　　：ByVal DB_KBN As String ,ByVal DB_SET As String
    '   戻り値　：なし
    ' **************************************************************************

    Private Sub Ohnar_tbl_read(ByVal DB_KBN As String, ByVal DB_SET As String)


        Dim Select1 As String
        Dim Ohnar_ra As Integer

        Select1 = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"

        ' Ohnar_r is a class-level array that keeps the owner record; its last element carries the
        ' EOF or ERR status.
        Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Select1, "オーナー基本情報", "オーナー基本情報は存在しません。")
        Ohnar_ra = Ohnar_r.Length - 1

        If (Not Ohnar_r(Ohnar_ra) = "EOF" And Not Ohnar_r(Ohnar_ra) = "ERR") Then

        Else
            ' A missing or unreadable owner record asks the application to shut down.
            ' Application.Exit does not stop this method, which still returns normally.
            Call System.Windows.Forms.Application.Exit()
        End If

    End Sub

    Private Sub SysCon_tbl_read(ByVal DB_KBN As String, ByVal DB_SET As String)

        Dim Select1 As String
        Dim SysCon_ra As Integer

        Select1 = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"

        SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Select1, "システムコントロール情報", "システムコントロール情報は存在しません。")
        SysCon_ra = SysCon_r.Length - 1

        If (Not SysCon_r(SysCon_ra) = "EOF" And Not SysCon_r(SysCon_ra) = "ERR") Then

            ' Fields 18, 17 and 16 of the system control record supply the year offset, the era
            ' name used in 年月日 dates, and the era name used in slash dates.
            Kei_Seiyy = CInt(SysCon_r(18))
            Wareki_NM = CStr(SysCon_r(17))
            Wareki_NM_r = CStr(SysCon_r(16))
        Else
            ' On failure only Kei_Seiyy and Wareki_NM are reset, and Wareki_NM_r keeps whatever
            ' value it had. A zero offset leaves converted years in four-digit form, for example
            ' "2024年".
            Kei_Seiyy = 0
            Wareki_NM = ""
        End If

    End Sub

End Class
