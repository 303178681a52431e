' Fills a grid-like object with one row per record from a multi-record database read, in two
' layouts that differ only in some columns. Each method opens the read with
' MltRead.DbIndxMltRadeOpenFnc, empties the grid and calls SysCon_tbl_read. It then pulls records
' with MltRead.DbIndxMltReadFuc until the array's last element is "EOF" or "ERR". Eight-digit date
' fields become Wareki_NM, then the year minus Kei_Seiyy, then month and day, and a row is shaded
' silver when a given field is non-zero. Both methods return the string "True" when at least one
' row was added and "False" otherwise.
Partial Public Class GaidoSetProc

    ''' <summary>
    ''' objNM is late-bound and used like a DataGridView through RowCount, Item(column, row) and
    ''' Rows, so a wrong member name only fails at run time.
    ''' </summary>
    Public Function Tbl_Sel_Set_7(ByVal objNM As Object, ByVal DB_KBN As String, ByVal DB_SET As String, ByVal SetSql As String) As String

        Dim ROWING_NUM As Integer

        Dim WRK_TORI_NO As Long


        WRK_TORI_NO = 0

        'ガイド共通情報の処理
        Dim RS_Zen() As String

        Dim Y_HENK_M As String     '日付項目
        Dim M_HENK_M As String     '日付項目
        Dim D_HENK_M As String     '日付項目

        Dim Y_HENK_D As String     '日付項目
        Dim M_HENK_D As String     '日付項目
        Dim D_HENK_D As String     '日付項目

        Dim Y_HENK_S As String      '日付項目
        Dim M_HENK_S As String      '日付項目
        Dim D_HENK_S As String      '日付項目

        Dim RS_Zen_Last As Integer


        ROWING_NUM = 0

        RS_Zen = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SetSql, "ガイド共通情報")

        ' The sentinel is always checked at this fixed index, so every later read is expected to
        ' return an array of the same length as the open result.
        RS_Zen_Last = RS_Zen.Length - 1

        objNM.RowCount = ROWING_NUM

        '項目クリア
        Call SysCon_tbl_read(DB_KBN, DB_SET)

        ' The open result itself is tested first, so an open that returns "EOF" or "ERR" skips the
        ' loop and the method returns "False".
        Do Until ((RS_Zen(RS_Zen_Last) = "EOF") Or (RS_Zen(RS_Zen_Last) = "ERR"))
            '------------------------------
            '　　　レコード　呼び出し
            '------------------------------
            RS_Zen = MltRead.DbIndxMltReadFuc(DB_KBN)

            ' Tested again after each read so the terminating "EOF" or "ERR" array is never
            ' written as a grid row.
            If ((RS_Zen(RS_Zen_Last) = "EOF") Or (RS_Zen(RS_Zen_Last) = "ERR")) Then
                Exit Do
            End If

            ROWING_NUM = ROWING_NUM + 1

            ' Raising RowCount by one adds the row that the Item calls below address as ROWING_NUM
            ' - 1.
            objNM.RowCount = ROWING_NUM

            ' CInt then "000000" zero-pads to six digits, e.g. "42" becomes "000042".
            objNM.Item(0, (ROWING_NUM - 1)).Value = Format(CInt(RS_Zen(0)), "000000")

            '(2) 客名
            objNM.Item(1, (ROWING_NUM - 1)).Value = Format(CInt(RS_Zen(1)), "000000")

            '(3) 客名
            objNM.Item(2, (ROWING_NUM - 1)).Value = RS_Zen(2)

            '(7) 申込日
            Y_HENK_M = Mid(RS_Zen(3), 1, 4)
            ' The year is taken from characters 1 to 4, reduced by Kei_Seiyy and padded to two
            ' digits. With "20190501" and a Kei_Seiyy of 2018 this gives "01", month "05" and day
            ' "01". Mid from position 7 takes whatever characters remain.
            Y_HENK_M = CStr(CInt(Y_HENK_M) - (Kei_Seiyy))
            Y_HENK_M = Format(CInt(Y_HENK_M), "00")
            M_HENK_M = Mid(RS_Zen(3), 5, 2)
            D_HENK_M = Mid(RS_Zen(3), 7, 8)
            objNM.Item(3, (ROWING_NUM - 1)).Value = Wareki_NM & Y_HENK_M & "年" & M_HENK_M & "月" & D_HENK_M & "日 ～ "


            Y_HENK_D = Mid(RS_Zen(4), 1, 4)
            Y_HENK_D = CStr(CInt(Y_HENK_D) - (Kei_Seiyy))
            Y_HENK_D = Format(CInt(Y_HENK_D), "00")
            M_HENK_D = Mid(RS_Zen(4), 5, 2)
            D_HENK_D = Mid(RS_Zen(4), 7, 8)
            ' Appends the end date to the start text already in column 3, giving a "start ～ end"
            ' range in one cell.
            objNM.Item(3, (ROWING_NUM - 1)).Value = objNM.Item(3, (ROWING_NUM - 1)).Value + Wareki_NM + Y_HENK_D + "年" + M_HENK_D + "月" + D_HENK_D + "日"

            ' Val of an empty or zero field is 0, which leaves column 4 blank instead of building
            ' a date.
            If Val(RS_Zen(5)) <> 0 Then
                Y_HENK_S = Mid(RS_Zen(5), 1, 4)
                Y_HENK_S = CStr(CInt(Y_HENK_S) - (Kei_Seiyy))
                Y_HENK_S = Format(CInt(Y_HENK_S), "00")
                M_HENK_S = Mid(RS_Zen(5), 5, 2)
                D_HENK_S = Mid(RS_Zen(5), 7, 8)
                objNM.Item(4, (ROWING_NUM - 1)).Value = Wareki_NM & Y_HENK_S & "年" & M_HENK_S & "月" & D_HENK_S & "日"
            Else
                objNM.Item(4, (ROWING_NUM - 1)).Value = ""
            End If


            '(1) 客名
            objNM.Item(5, (ROWING_NUM - 1)).Value = Format(CInt(RS_Zen(8)), "000000")

            '客名ｶﾅ
            objNM.Item(6, (ROWING_NUM - 1)).Value = Format(CInt(RS_Zen(9)), "0")

            '調整日
            If Format(CInt(RS_Zen(10)), "00000000") <> "00000000" Then
                ' Only the back colour changes; the row's values stay as filled above.
                objNM.Rows(ROWING_NUM - 1).DefaultCellStyle.BackColor = Color.Silver
            End If


        Loop

        ' The result is a string rather than a Boolean, so callers compare it with "True".
        If ROWING_NUM > 0 Then
            Tbl_Sel_Set_7 = "True"

        Else
            Tbl_Sel_Set_7 = "False"

        End If


        Return Tbl_Sel_Set_7

    End Function

    ''' <summary>
    ''' Follows the same read loop and date handling as Tbl_Sel_Set_7. Here column 0 is copied
    ''' unformatted, column 1 is a label, and columns 5 and 6 and the shading come from fields 6, 7
    ''' and 8.
    ''' </summary>
    Public Function Tbl_Sel_Set_8(ByVal objNM As Object, ByVal DB_KBN As String, ByVal DB_SET As String, _
                                  ByVal SetSql As String) As String

        Dim ROWING_NUM As Integer

        Dim WRK_TORI_NO As Long


        WRK_TORI_NO = 0

        'ガイド共通情報の処理
        Dim RS_Zen() As String

        Dim Y_HENK_M As String     '日付項目
        Dim M_HENK_M As String     '日付項目
        Dim D_HENK_M As String     '日付項目

        Dim Y_HENK_D As String     '日付項目
        Dim M_HENK_D As String     '日付項目
        Dim D_HENK_D As String     '日付項目

        Dim Y_HENK_S As String      '日付項目
        Dim M_HENK_S As String      '日付項目
        Dim D_HENK_S As String      '日付項目

        Dim RS_Zen_Last As Integer


        ROWING_NUM = 0

        RS_Zen = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SetSql, "ガイド共通情報")

        RS_Zen_Last = RS_Zen.Length - 1

        objNM.RowCount = ROWING_NUM

        '項目クリア
        Call SysCon_tbl_read(DB_KBN, DB_SET)

        Do Until ((RS_Zen(RS_Zen_Last) = "EOF") Or (RS_Zen(RS_Zen_Last) = "ERR"))
            '------------------------------
            '　　　レコード　呼び出し
            '------------------------------
            RS_Zen = MltRead.DbIndxMltReadFuc(DB_KBN)

            If ((RS_Zen(RS_Zen_Last) = "EOF") Or (RS_Zen(RS_Zen_Last) = "ERR")) Then
                Exit Do
            End If

            ROWING_NUM = ROWING_NUM + 1

            objNM.RowCount = ROWING_NUM

            '(0) ガイドコード
            objNM.Item(0, (ROWING_NUM - 1)).Value = RS_Zen(0)

            '(1) 客名
            objNM.Item(1, (ROWING_NUM - 1)).Value = ""

            ' Fields 9 and 1 are compared as numbers. Field 9 = 1 with field 1 = 1 gives the room
            ' label, and field 9 = 1 with field 1 = 2 or field 9 = 2 gives the parking label.
            ' Field 9 = 3 gives the land label, and anything else leaves the cell blank.
            If RS_Zen(9) = 1 And RS_Zen(1) = 1 Then
                objNM.Item(1, (ROWING_NUM - 1)).Value = "部　屋"
            ElseIf RS_Zen(9) = 1 And RS_Zen(1) = 2 Then
                objNM.Item(1, (ROWING_NUM - 1)).Value = "駐車場"
            ElseIf RS_Zen(9) = 2 Then
                objNM.Item(1, (ROWING_NUM - 1)).Value = "駐車場"
            ElseIf RS_Zen(9) = 3 Then
                objNM.Item(1, (ROWING_NUM - 1)).Value = "土　地"
            Else
                objNM.Item(1, (ROWING_NUM - 1)).Value = ""
            End If


            '(1) 客名
            objNM.Item(2, (ROWING_NUM - 1)).Value = Format(CInt(RS_Zen(2)), "000000")


            '(7) 申込日
            Y_HENK_M = Mid(RS_Zen(3), 1, 4)
            Y_HENK_M = CStr(CInt(Y_HENK_M) - (Kei_Seiyy))
            Y_HENK_M = Format(CInt(Y_HENK_M), "00")
            M_HENK_M = Mid(RS_Zen(3), 5, 2)
            D_HENK_M = Mid(RS_Zen(3), 7, 8)
            objNM.Item(3, (ROWING_NUM - 1)).Value = Wareki_NM & Y_HENK_M & "年" & M_HENK_M & "月" & D_HENK_M & "日 ～ "


            Y_HENK_D = Mid(RS_Zen(4), 1, 4)
            Y_HENK_D = CStr(CInt(Y_HENK_D) - (Kei_Seiyy))
            Y_HENK_D = Format(CInt(Y_HENK_D), "00")
            M_HENK_D = Mid(RS_Zen(4), 5, 2)
            D_HENK_D = Mid(RS_Zen(4), 7, 8)
            objNM.Item(3, (ROWING_NUM - 1)).Value = objNM.Item(3, (ROWING_NUM - 1)).Value + Wareki_NM + Y_HENK_D + "年" + M_HENK_D + "月" + D_HENK_D + "日"

            If Val(RS_Zen(5)) <> 0 Then
                Y_HENK_S = Mid(RS_Zen(5), 1, 4)
                Y_HENK_S = CStr(CInt(Y_HENK_S) - (Kei_Seiyy))
                Y_HENK_S = Format(CInt(Y_HENK_S), "00")
                M_HENK_S = Mid(RS_Zen(5), 5, 2)
                D_HENK_S = Mid(RS_Zen(5), 7, 8)
                objNM.Item(4, (ROWING_NUM - 1)).Value = Wareki_NM & Y_HENK_S & "年" & M_HENK_S & "月" & D_HENK_S & "日"
            Else
                objNM.Item(4, (ROWING_NUM - 1)).Value = ""
            End If


            '(1) 客名
            objNM.Item(5, (ROWING_NUM - 1)).Value = Format(CInt(RS_Zen(6)), "000000")

            '客名ｶﾅ
            objNM.Item(6, (ROWING_NUM - 1)).Value = Format(CInt(RS_Zen(7)), "0")

            '調整日
            If Format(CInt(RS_Zen(8)), "00000000") <> "00000000" Then
                ' Here the shading depends on field 8, which Tbl_Sel_Set_7 uses for nothing.
                objNM.Rows(ROWING_NUM - 1).DefaultCellStyle.BackColor = Color.Silver
            End If


        Loop

        If ROWING_NUM > 0 Then
            Tbl_Sel_Set_8 = "True"

        Else
            Tbl_Sel_Set_8 = "False"

        End If


        Return Tbl_Sel_Set_8

    End Function

End Class
