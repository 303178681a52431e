Partial Public Class YK1I02F
    Inherits System.Windows.Forms.Form


    '
    '
    '


    '
    '
    '
    '
    '


    '

    '
    Private Function dsp_Grid()
        '
        Dim GoukeiArry(11) As String        '項目別合計
        Dim MesaiArry() As String           '1行分
        Dim Sel_Ky As String                'キー
        '
        Dim Bruiarry() As String            'DBMsting検索結果
        Dim Kariarry() As String            'DBMsting検索結果
        '
        Dim Dsp_Gyou As Integer             '行数
        Dim NyuKin As Double
        Dim FuriKin As Double
        Dim SugouKin As Double
        '
        Dim wk_Col_Cnt As Integer
        Dim tmp_Dtl_Cnt As Integer
        '
        Dim Kingk As Double
        '
        Dim Row_Count As Integer
        Dim Col_Count As Integer
        '
        Dim i As Integer                    'カウント
        Dim j As Integer
        Dim Y As Integer
        ' Sv_Ix is the next free slot in the shared Tmp_* arrays. Tmp_SV_Ix keeps the last slot
        ' written, and File_INS_UP_Proc uses it as the upper bound of its walk.
        Dim Sv_Ix As Integer                '退避用 IX
        Dim Km_Zan_idx As Integer
        Dim Kei_Koumk As Integer            '計上項目
        Dim BefBkkai As String              '部屋保存
        Dim BefKykNo As String              '契約№保存
        Dim H_O_YYMM As String              '画面処理月
        Dim H_N_YYMM As String              '新　処理月

        '
        Dsp_Gyou = 0
        H_O_YYMM = ""
        BefBkkai = ""
        BefKykNo = ""
        tmp_Dtl_Cnt = 0
        Kingk = 0.0
        Kei_Koumk = 0
        NyuKin = 0.0
        FuriKin = 0.0
        wk_Col_Cnt = 0
        SugouKin = 0.0
        Sv_Ix = 0


        'テンポラリインデックス初期化
        For Sv_Ix = 0 To 999
            Tmp_Dsp_Ix(Sv_Ix) = 0
            Tmp_Grid_Ix(Sv_Ix) = 0
            Tmp_NyuYo_No(Sv_Ix) = ""
            Tmp_SyuNyu_No(Sv_Ix) = ""
        Next Sv_Ix
        Sv_Ix = 0


        ' Each check returns False before any query is built, so the grid is left as it was when
        ' the contractor number, processing year or processing month is missing.
        If Text_KeiYakuShyaNo.Text = "" Then
            Return False
        End If
        If Labe_YY_N.Text = "" Then
            Return False
        End If
        If Labe_MM_N.Text = "" Then
            Return False
        End If
        ' The contractor number goes into the SQL text without quotes, so it is required to be
        ' numeric here.
        If Not IsNumeric(Text_KeiYakuShyaNo.Text) Then
            Return False
        End If

        'ｸﾞﾘｯﾄﾞ変数の初期化　←クリアする
        For i = 0 To 11
            GoukeiArry(i) = ""
        Next i

        ' The processing month is a six-digit number: the year field offset by Kei_Seiyy and
        ' padded to four digits, then the month padded to two digits, so month 4 becomes "04".
        H_O_YYMM = Format((CInt(Labe_YY_N.Text) + Kei_Seiyy), "0000") + _
                   Format(CInt(Labe_MM_N.Text), "00")

        ' The payment date is eight digits taken from the entry fields and compared as a quoted
        ' string. It also needs a numeric day, or CInt raises.
        H_N_YYMM = Format((CInt(Text_YY.Text) + Kei_Seiyy), "0000") + _
                   Format(CInt(Text_MM.Text), "00") + _
                   Format(CInt(Text_DD.Text), "00")

        Sel_Ky = "SELECT * FROM 家賃収入情報 "

        Sel_Ky += " WHERE 契約者№ = " + Text_KeiYakuShyaNo.Text + " AND "
        Sel_Ky += " 処理月 = " + H_O_YYMM + " AND "
        Sel_Ky += " 入金日 = '" + H_N_YYMM + "' AND "
        Sel_Ky += " 入金口座 = " + Label_KouzaNo.Text + " AND "
        ' Records with data class 9 or 8, or already carried into a closing update, are left out.
        ' File_INS_UP_Proc reads and deletes with these same three conditions.
        Sel_Ky += " データ区分 <> 9 AND "
        Sel_Ky += " データ区分 <> 8 AND "
        Sel_Ky += " 決算更新区分 = 0 "
        ' Sorting by property, lending class and contract keeps the records of one grid row
        ' adjacent. Within a row, display order brings the records of one column together.
        Sel_Ky += " ORDER BY 物件コード,貸付区分,契約№,入金処理表示順番,管理項目コード"
        '
        Bruiarry = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, Sel_Ky, "家賃収入情報")

        ' The last element of a result array carries the read status, and "EOF" or "ERR" there
        ' means nothing was found or the read failed.
        j = Bruiarry.Length - 1
        If Bruiarry(j) = "EOF" Or Bruiarry(j) = "ERR" Then
            OrgMsgBox.MsgBoxSetFunc("SYS997", "該当家賃収入情報データはありません。")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Text_Nyu_Kin.Focus()
            Return False
        End If

        '集中ﾓｰﾄﾞの時の対応
        '明細部に使われている項目はクリア実行
        DataGridViewEXA1.RowCount = Dsp_Gyou

        ' Each pass reads the next record before using it, so the array from the open call is used
        ' only for its status. j from that array is reused, which assumes every read returns an
        ' array of the same length.
        Do Until Bruiarry(j) = "EOF" Or Bruiarry(j) = "ERR"
            Bruiarry = MltRead.DbIndxMltReadFuc(DB_KBN)
            If Bruiarry(j) = "EOF" Or Bruiarry(j) = "ERR" Then
                Exit Do
            End If

            ' A new grid row starts whenever the property code (field 7) or contract number (field
            ' 10) differs from the previous record. The column state is reset so that sums do not
            ' carry across rows.
            If BefBkkai <> Bruiarry(7) Or BefKykNo <> Bruiarry(10) Then

                '集中ﾓｰﾄﾞの時の対応
                Dsp_Gyou = Dsp_Gyou + 1
                DataGridViewEXA1.RowCount = Dsp_Gyou
                BefBkkai = Bruiarry(7)
                BefKykNo = Bruiarry(10)


                '物件情報の読み込み
                Kariarry = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, _
                                                    "SELECT * FROM 物件ヘッダー情報 WHERE 物件コード = " + Bruiarry(7) + " AND " + _
                                                    " 貸付区分 = " + Bruiarry(9), _
                                                    "物件ヘッダー情報", "")
                Km_Zan_idx = Kariarry.Length - 1
                If Kariarry(Km_Zan_idx) <> "EOF" And _
               Kariarry(Km_Zan_idx) <> "ERR" Then
                    DataGridViewEXA1(0, Dsp_Gyou - 1).Value = Kariarry(3) '物件名
                Else
                    DataGridViewEXA1(0, Dsp_Gyou - 1).Value = ""
                End If
                '
                DataGridViewEXA1(2, Dsp_Gyou - 1).Value = Format(CInt(Bruiarry(10)), "000000")  '契約№
                '
                If Bruiarry(8) = 1 And Bruiarry(9) = 1 Then
                    DataGridViewEXA1(1, Dsp_Gyou - 1).Value = "部　屋"
                ElseIf Bruiarry(8) = 1 And Bruiarry(9) = 2 Then
                    DataGridViewEXA1(1, Dsp_Gyou - 1).Value = "駐車場"
                ElseIf Bruiarry(8) = 2 Then
                    DataGridViewEXA1(1, Dsp_Gyou - 1).Value = "駐車場"
                ElseIf Bruiarry(8) = 3 Then
                    DataGridViewEXA1(1, Dsp_Gyou - 1).Value = "土　地"
                Else
                    DataGridViewEXA1(1, Dsp_Gyou - 1).Value = ""
                End If
                wk_Col_Cnt = 0
                SugouKin = 0
            End If

            ' The grid column is the record's display order (field 12) plus 2, so order 1 falls in
            ' column 3 after the name, kind and contract columns, and order 4 falls in column 6.
            tmp_Dtl_Cnt = CInt(Bruiarry(12)) + 2
            ' SugouKin is the running sum of the current cell. It restarts when the column
            ' changes, relying on the sort to bring the records of one cell together.
            If tmp_Dtl_Cnt <> wk_Col_Cnt Then
                wk_Col_Cnt = tmp_Dtl_Cnt
                SugouKin = 0
            End If

            Kei_Koumk = CInt(Bruiarry(12))
            ' Headers and names are set from the data on every record. Column 3 is always titled
            ' as the rent column, and the other columns take the item name from field 11. The
            ' later removal looks columns up by an empty name, so a used column given a name stays
            ' out of that lookup.
            If tmp_Dtl_Cnt = 3 Then ' 賃貸料の列
                DataGridViewEXA1.Columns(tmp_Dtl_Cnt).HeaderText = "賃貸料"
                DataGridViewEXA1.Columns(tmp_Dtl_Cnt).Name = "賃貸料"
            Else
                DataGridViewEXA1.Columns(tmp_Dtl_Cnt).HeaderText = Bruiarry(11) '管理項目名
                DataGridViewEXA1.Columns(tmp_Dtl_Cnt).Name = Bruiarry(11) '管理項目名
            End If

            If DataGridViewEXA1(tmp_Dtl_Cnt, Dsp_Gyou - 1).Value = "" Then
                DataGridViewEXA1(tmp_Dtl_Cnt, Dsp_Gyou - 1).Value = "0"
            End If
            ' In the insert's column order, field 18 is the paid amount and field 19 the transfer
            ' fee, and a cell shows both together. For example, 3,000 paid plus a 440 fee displays
            ' as 3,440.
            SugouKin = SugouKin + CDbl(Bruiarry(18)) + CDbl(Bruiarry(19))

            DataGridViewEXA1(tmp_Dtl_Cnt, Dsp_Gyou - 1).Value = Format(SugouKin, "#,##0")

            ' One entry per cell: a second 家賃収入 row on the same cell (two payments of the month on
            ' one day) is already in the cell's sum.
            If Sv_Ix = 0 OrElse Tmp_Dsp_Ix(Sv_Ix - 1) <> tmp_Dtl_Cnt OrElse Tmp_Grid_Ix(Sv_Ix - 1) <> Dsp_Gyou - 1 Then
            ' Stores the cell's column and row with the schedule number (field 26) and income
            ' number (field 0). The column stored here is the pre-removal one and is rewritten
            ' after empty columns are dropped.
            Tmp_Dsp_Ix(Sv_Ix) = tmp_Dtl_Cnt
            Tmp_Grid_Ix(Sv_Ix) = Dsp_Gyou - 1
            Tmp_NyuYo_No(Sv_Ix) = Bruiarry(26)
            Tmp_SyuNyu_No(Sv_Ix) = Bruiarry(0)
            Tmp_SV_Ix = Sv_Ix
            Sv_Ix = Sv_Ix + 1
            End If
            '
            If GoukeiArry(Kei_Koumk) = "" Then
                GoukeiArry(Kei_Koumk) = 0
            End If
            GoukeiArry(Kei_Koumk) = GoukeiArry(Kei_Koumk) + CDbl(Bruiarry(18)) + CDbl(Bruiarry(19))
            ' NyuKin and FuriKin total the paid amounts and the fees separately for the payment
            ' and fee boxes, while the grid cells show them combined.
            NyuKin = NyuKin + CDbl(Bruiarry(18))
            FuriKin = FuriKin + CDbl(Bruiarry(19))
            '
            If Text_Mod.Text = "1" Then
                DataGridViewEXA1(tmp_Dtl_Cnt, Dsp_Gyou - 1).ReadOnly = False
            Else
                DataGridViewEXA1(tmp_Dtl_Cnt, Dsp_Gyou - 1).ReadOnly = True
            End If

            ' Column 13 is the row total. It is read back from its formatted text, increased and
            ' written back formatted.
            If DataGridViewEXA1(13, Dsp_Gyou - 1).Value = "" Then
                DataGridViewEXA1(13, Dsp_Gyou - 1).Value = "0"
            End If
            Kingk = DataGridViewEXA1(13, Dsp_Gyou - 1).Value
            Kingk = Kingk + CDbl(Bruiarry(18)) + CDbl(Bruiarry(19))
            If GoukeiArry(11) = "" Then
                GoukeiArry(11) = 0
            End If
            ' Slot 11 accumulates the grand total across all rows.
            GoukeiArry(11) = GoukeiArry(11) + CDbl(Bruiarry(18)) + CDbl(Bruiarry(19))
            DataGridViewEXA1(13, Dsp_Gyou - 1).Value = Format(Kingk, "#,##0")
        Loop


        Text_Nyu_Kin.Text = Format(NyuKin, "#,##0")
        Text_FuriTesu.Text = Format(FuriKin, "#,##0")
        Labe_Goukei.Text = Format(NyuKin + FuriKin, "#,##0")

        '
        For i = 1 To 11
            If GoukeiArry(i) <> "" Then
                GoukeiArry(i) = Format(CDbl(GoukeiArry(i)), "#,##0")
            End If
        Next i

        ' The totals row follows the detail layout: three label columns, display orders 1 to 10 in
        ' columns 3 to 12, and the grand total in column 13.
        ReDim MesaiArry(13)
        MesaiArry(0) = "合　　計"
        MesaiArry(1) = ""
        MesaiArry(2) = ""
        MesaiArry(3) = GoukeiArry(1)
        MesaiArry(4) = GoukeiArry(2)
        MesaiArry(5) = GoukeiArry(3)
        MesaiArry(6) = GoukeiArry(4)
        MesaiArry(7) = GoukeiArry(5)
        MesaiArry(8) = GoukeiArry(6)
        MesaiArry(9) = GoukeiArry(7)
        MesaiArry(10) = GoukeiArry(8)
        MesaiArry(11) = GoukeiArry(9)
        MesaiArry(12) = GoukeiArry(10)
        MesaiArry(13) = GoukeiArry(11)
        '
        DataGridViewEXA1.Rows.Add(MesaiArry)
        '
        Col_Count = DataGridViewEXA1.RowCount - 1   '行数カウント
        ' Col_Count here holds the index of the totals row just added, not a column count.
        For Y = 0 To DataGridViewEXA1.Rows(Col_Count).Cells.Count - 1
            DataGridViewEXA1.Rows(Col_Count).Cells(Y).Style.BackColor = Color.Yellow
        Next Y


        ' One column is removed for each display order without a total. The lookup is by empty
        ' name, so it depends on unused columns still having an empty name while used ones were
        ' renamed above.
        For i = 1 To 11
            If GoukeiArry(i) = "" Then
                DataGridViewEXA1.Columns.Remove("")
            End If
        Next i

        '
        ' Each entry's column once the empty columns are removed: 3 plus the display orders before
        ' its own that kept a column.
        For Sv_Ix = 0 To Tmp_SV_Ix
            ' Example: an entry saved in column 6 (order 4), with totals only for orders 1, 3 and
            ' 4, counts i = 1 and 3 and becomes column 5. Orders 1, 3 and 4 then sit in columns 3,
            ' 4 and 5.
            Y = 3
            For i = 1 To Tmp_Dsp_Ix(Sv_Ix) - 3
                If GoukeiArry(i) <> "" Then Y = Y + 1
            Next i
            Tmp_Dsp_Ix(Sv_Ix) = Y
        Next Sv_Ix

        ' Grid_Goukei keeps the grand total without separators in a class field for use outside
        ' this method.
        Grid_Goukei = Format(CDbl(GoukeiArry(11)), "##0")

        Row_Count = DataGridViewEXA1.RowCount - 1   '行数カウント
        Col_Count = DataGridViewEXA1.ColumnCount - 1   '列数カウント
        ' After the removals, the last column is the row-total column and the last row is the
        ' totals row, so this cell holds the grand total.
        Label_MesaiGoukei.Text = Format(CDbl(DataGridViewEXA1(Col_Count, Row_Count).Value), "#,###0")

        Return True
    End Function
    '
    Private Function File_INS_UP_Proc() As Object
        '
        Dim Sel_Ky As String
        Dim ins_str As String
        Dim ky_bf_Str As String
        Dim kka_Str As String
        Dim Jukaiarry() As String           'DBMsting検索結果
        Dim Karray() As String
        Dim idx As Integer
        Dim Ny_CNT As Integer
        Dim Ny_MIX As String
        '
        Dim New_YY_MM As String
        Dim New_Ny_YYMM As String
        '
        Dim Max_Row_Cnt As Integer      '行数
        Dim Max_Row_Retu As Integer     '列数
        Dim Row_idx As Integer
        Dim Col_idx As Integer
        Dim tmp_Ix As Integer
        '
        Dim wk_Kin_Syu As String        '金額退避用
        Dim wk_Fur_Kin As String        '振込手数料
        Dim wk_Nyu_Yot As String
        '
        Dim Jikk_Nyuukin As Double      '入金実行
        Dim Jikk_Lett_No As Double      '家賃収入№

        ' Saves the grid in three stages. It hands each schedule's existing total for the day to
        ' File_Nyj_UP_Proc, deletes those records, then inserts one record per saved cell and
        ' updates that cell's payment schedule. The cells are identified by the Tmp_* entries that
        ' dsp_Grid left, and the method returns False at the first failure.
        ins_str = ""
        Sel_Ky = ""
        ky_bf_Str = ""
        Ny_CNT = 0
        Jikk_Lett_No = 0
        Jikk_Nyuukin = 0
        New_YY_MM = ""
        New_Ny_YYMM = ""
        idx = 0
        Max_Row_Cnt = 0
        Max_Row_Retu = 0
        Col_idx = 0
        Row_idx = 0
        wk_Kin_Syu = ""
        wk_Fur_Kin = ""
        wk_Nyu_Yot = ""

        '月度Indexを作成する
        New_YY_MM = Format((CInt(Labe_YY_N.Text) + Kei_Seiyy), "0000") + _
                    Format(CInt(Labe_MM_N.Text), "00")

        ' These are the same processing-month and payment-date keys as in dsp_Grid. A blank or
        ' non-numeric date field makes CInt raise before anything is written.
        New_Ny_YYMM = Format((CInt(Text_YY.Text) + Kei_Seiyy), "0000") + _
                      Format(CInt(Text_MM.Text), "00") + _
                      Format(CInt(Text_DD.Text), "00")

        If Not IsNumeric(Text_KeiYakuShyaNo.Text) Then
            Return False
        End If

        '
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            Return False
        End If

        '
        Ny_CNT = 0
        Ny_MIX = ""
        Sel_Ky = ""

        '削除の為　全てのレコードを読み込む
        Sel_Ky = "SELECT * FROM 家賃収入情報 "
        Sel_Ky = Sel_Ky + " WHERE "
        Sel_Ky = Sel_Ky + " 契約者№ = " + Text_KeiYakuShyaNo.Text + " AND "
        Sel_Ky = Sel_Ky + " 入金日 = '" + New_Ny_YYMM + "' AND "
        Sel_Ky = Sel_Ky + " 処理月 = " + New_YY_MM + " AND"
        Sel_Ky = Sel_Ky + " データ区分 <> 9 AND "
        Sel_Ky = Sel_Ky + " データ区分 <> 8 AND "
        Sel_Ky += " 決算更新区分 = 0 "
        ' Sorting by schedule number keeps all records of one schedule together, so the loop below
        ' can total them per schedule.
        Sel_Ky += " ORDER BY 入金予定№"
        Karray = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, Sel_Ky, "家賃収入情報")

        Ny_CNT = Karray.Length - 1
        If Karray(Ny_CNT) <> "EOF" And Karray(Ny_CNT) <> "ERR" Then
        Else
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,読込できませんでした。(家賃収入情報)")
            MltIO.DbIndxMltKouRollbackFuc(DB_KBN)
            Return False
        End If
        ' A control break on field 26 builds the totals. New_Kin adds fields 18 and 19 while the
        ' schedule number repeats. When the number changes, File_Nyj_UP_Proc runs for the finished
        ' group before Nyj_No and New_Kin take the new record's values. Ny_MIX marks an open
        ' group, so nothing is flushed before the first record, and the last group is flushed at
        ' end of data. Example: schedules 5, 5, 7 with 1000, 2000, 500 give calls for 5 with 3000,
        ' then 7 with 500.
        Do Until Karray(Ny_CNT) = "EOF" Or Karray(Ny_CNT) = "ERR"
            Karray = MltRead.DbIndxMltReadFuc(DB_KBN)
            If Karray(Ny_CNT) = "EOF" Or Karray(Ny_CNT) = "ERR" Then
                If Ny_MIX = "ON" Then 'ファイル内に予定が何行あるか
                    If File_Nyj_UP_Proc() = False Then
                        OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
                        MltIO.DbIndxMltKouRollbackFuc(DB_KBN)
                        Return False
                    End If
                End If
                Exit Do
            End If
            If Nyj_No = Karray(26) Then
                New_Kin = New_Kin + CDbl(Karray(18)) + CDbl(Karray(19))
            Else
                If Ny_MIX = "ON" Then
                    If File_Nyj_UP_Proc() = False Then
                        MltIO.DbIndxMltKouRollbackFuc(DB_KBN)
                        Return False
                    End If
                    Nyj_No = Karray(26)
                    New_Kin = CDbl(Karray(18)) + CDbl(Karray(19))
                Else
                    Ny_MIX = "ON"
                    Nyj_No = Karray(26)
                    New_Kin = CDbl(Karray(18)) + CDbl(Karray(19))
                End If
            End If

        Loop
        '
        Sel_Ky = ""

        ' Deletes the record set read above. Unlike dsp_Grid's query, the payment account is not
        ' part of this filter.
        Sel_Ky = Sel_Ky + "DELETE FROM 家賃収入情報 "
        Sel_Ky = Sel_Ky + " WHERE "
        Sel_Ky = Sel_Ky + " 契約者№ = " + Text_KeiYakuShyaNo.Text + " AND "
        Sel_Ky = Sel_Ky + " 入金日 = '" + New_Ny_YYMM + "' AND "
        Sel_Ky = Sel_Ky + " 処理月 = " + New_YY_MM + " AND"
        Sel_Ky = Sel_Ky + " データ区分 <> 9 AND "
        Sel_Ky = Sel_Ky + " データ区分 <> 8 AND "
        Sel_Ky += " 決算更新区分 = 0 "

        If MltIO.DbIndxMltKouFuc(DB_KBN, Sel_Ky) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
            Return False
        End If
        '
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Return False
        End If
        '
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            Return False
        End If

        '金額の振り替え
        tmp_Ix = 0
        Jikk_Nyuukin = 0

        '予定№退避用のTmp_NyuYo_Noに在る№を順に、新しい収入№を付けて登録して行く
        Jikk_Lett_No = CDbl(SysCon_r(21)) '家賃収入№
        ' The bounds exclude the totals row and the row-total column, so the walk covers only the
        ' detail cells from column 3 onward.
        Max_Row_Cnt = DataGridViewEXA1.RowCount - 2
        Max_Row_Retu = DataGridViewEXA1.ColumnCount - 2

        Col_idx = 3
        Row_idx = 0
        ' Walks the grid cells row by row alongside the entries, which are in the order dsp_Grid
        ' filled the cells. Each pass first skips empty cells. If the cell is the current entry's
        ' cell, it is saved and both advance. If the walk has already passed the entry, the entry
        ' is dropped, so a cell cleared by the user inserts nothing. Otherwise the walk moves one
        ' cell on. Example: with entries at row 0 columns 3 and 5 and a filled cell at column 4,
        ' column 4 is stepped over and columns 3 and 5 are saved.
        Do While tmp_Ix <= Tmp_SV_Ix
            Do While Row_idx <= Max_Row_Cnt
                If DataGridViewEXA1(Col_idx, Row_idx).Value <> "" Then
                    Exit Do
                End If
                '
                Col_idx = Col_idx + 1
                If Col_idx > Max_Row_Retu Then
                    Col_idx = 3
                    Row_idx = Row_idx + 1
                End If
                '
            Loop

            If Col_idx = Tmp_Dsp_Ix(tmp_Ix) And _
               Row_idx = Tmp_Grid_Ix(tmp_Ix) Then

                ky_bf_Str = ""

                ' The schedule row named by the entry supplies most of the new record's values. If
                ' it cannot be read, the save is rolled back.
                ky_bf_Str = "SELECT * FROM 入金予定情報 "
                ky_bf_Str = ky_bf_Str + " WHERE 入金予定№ = " + Tmp_NyuYo_No(tmp_Ix)

                Karray = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, ky_bf_Str, "入金予定情報", "")
                Ny_CNT = Karray.Length - 1
                If Karray(Ny_CNT) = "EOF" Or Karray(Ny_CNT) = "ERR" Then
                    MltIO.DbIndxMltKouRollbackFuc(DB_KBN)
                    Return False
                End If

                '管理項目情報の読込
                Sel_Ky = "SELECT * FROM 管理項目情報 WHERE 管理項目コード = " + Karray(4)

                Jukaiarry = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Sel_Ky, "管理項目情報", "")

                idx = Jukaiarry.Length - 1
                If Jukaiarry(idx) <> "EOF" And Jukaiarry(idx) <> "ERR" Then

                Else
                    Jukaiarry(4) = 0
                    Jukaiarry(2) = 0
                End If


                ' The transfer fee is charged against the first saved cell only. Its paid amount
                ' is the cell minus the fee, and its fee field carries the fee. Later cells save
                ' their full amount with a fee of 0. Example: a first cell of 50000 with a 440 fee
                ' saves 49560 and 440.
                If Jikk_Nyuukin = 0 Then
                    wk_Kin_Syu = Format(CDbl(DataGridViewEXA1(Col_idx, Row_idx).Value), "##0")
                    wk_Fur_Kin = Format(CDbl(Text_FuriTesu.Text), "##0")
                    wk_Nyu_Yot = CDbl(wk_Kin_Syu) - CDbl(wk_Fur_Kin)
                    Jikk_Nyuukin = 1
                Else
                    wk_Kin_Syu = Format(CDbl(DataGridViewEXA1(Col_idx, Row_idx).Value), "##0")
                    wk_Nyu_Yot = Format(CDbl(DataGridViewEXA1(Col_idx, Row_idx).Value), "##0")
                    wk_Fur_Kin = 0
                End If
                ' Advances past the saved cell so the next scan starts at the following cell.
                Col_idx = Col_idx + 1
                If Col_idx > Max_Row_Retu Then
                    Col_idx = 3
                    Row_idx = Row_idx + 1
                End If


                '
                '
                ins_str = ""
                ins_str = "INSERT INTO 家賃収入情報( "
                ins_str += "家賃収入№,"
                ins_str += "賃貸契約№,"
                ins_str += "更新回数,"
                ins_str += "処理月,"
                ins_str += "入金日,"
                ins_str += "管理項目コード,"
                ins_str += "契約者№,"
                ins_str += "物件コード,"
                ins_str += "物件区分,"
                ins_str += "貸付区分,"
                ins_str += "契約№,"
                ins_str += "管理項目名,"
                ins_str += "入金処理表示順番,"
                ins_str += "入金予定金額,"
                ins_str += "入金予定年月,"
                ins_str += "入金口座,"
                ins_str += "データ区分,"
                ins_str += "預かり金,"
                ins_str += "入金金額,"
                ins_str += "振込手数料,"
                ins_str += "勘定科目ｺｰﾄﾞ,"
                ins_str += "集計区分,"
                ins_str += "決算更新区分,"
                ins_str += "支払い方法,"
                ins_str += "精算金,"
                ins_str += "解約日,"
                ins_str += "入金予定№,"
                ins_str += "ＵＰＤ日付,"
                ins_str += "ＵＰＤ時間) "
                ins_str += "VALUES("
                ' The values are taken from the schedule row by position. The new record's payment
                ' date comes from Nyu_YYYYMMDD, and the item name is quoted with any single quotes
                ' doubled.
                ins_str = ins_str + CStr(Jikk_Lett_No) + ","
                ins_str = ins_str + Karray(1) + ","
                ins_str = ins_str + Karray(2) + ","
                ins_str = ins_str + Karray(3) + ","
                ins_str = ins_str + "'" + Nyu_YYYYMMDD + "',"
                ins_str = ins_str + Karray(4) + ","
                ins_str = ins_str + Karray(5) + ","
                ins_str = ins_str + Karray(6) + ","
                ins_str = ins_str + Karray(7) + ","
                ins_str = ins_str + Karray(8) + ","
                ins_str = ins_str + Karray(9) + ","
                ins_str = ins_str + "'" + Replace(Karray(10), "'", "''") + "',"
                ins_str = ins_str + Karray(12) + ","
                ins_str = ins_str + Karray(11) + ","
                ins_str = ins_str + Karray(13) + ","
                ins_str = ins_str + Karray(15) + ","
                ins_str = ins_str + Karray(16) + ","
                ' The deposit, closing-update, payment-method and settlement fields start at 0,
                ' and the cancellation date is set to "00000000".
                ins_str += "0,"
                ins_str = ins_str + wk_Nyu_Yot + ","
                ins_str = ins_str + wk_Fur_Kin + ","
                ins_str = ins_str + Jukaiarry(2) + "," '科目コード
                ins_str = ins_str + Jukaiarry(4) + "," '集計コード
                ins_str += "0,"
                ins_str += "0,"
                ins_str += "0,"
                ins_str += "'00000000',"
                ins_str = ins_str + Karray(0) + ","
                ins_str = ins_str + "'" + UP_YMD + "',"
                ins_str = ins_str + "'" + UP_TIME + "')"

                If MltIO.DbIndxMltKouFuc(DB_KBN, ins_str) = False Then
                    OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
                    Return False
                End If

                Jikk_Lett_No = Jikk_Lett_No + 1

                ' The schedule's paid amount becomes its earlier value (field 18 of the schedule
                ' row) plus the full cell value, fee included. Example: 0 before and a cell of
                ' 50000 gives 50000 even when 49560 was inserted.
                wk_Kin_Syu = CDbl(Karray(18)) + CDbl(wk_Kin_Syu)

                ky_bf_Str = ""

                ky_bf_Str = ky_bf_Str + "UPDATE 入金予定情報 SET "

                ky_bf_Str = ky_bf_Str + " 入金金額 = " + wk_Kin_Syu
                ' A zero total resets the schedule's payment date to "00000000"; otherwise the
                ' schedule takes this payment's date.
                If CDbl(wk_Kin_Syu) = 0 Then
                    ky_bf_Str = ky_bf_Str + ", 入金日 = '" + "00000000" + "' "
                Else
                    ky_bf_Str = ky_bf_Str + ", 入金日 = '" + Nyu_YYYYMMDD + "' "
                End If

                ' The schedule is flagged complete (9) once its paid amount reaches field 22 of
                ' the schedule row, and set to 0 below that, so lowering a cell can reopen a
                ' schedule.
                If CDbl(wk_Kin_Syu) >= CDbl(Karray(22)) Then
                    ky_bf_Str = ky_bf_Str + ", 入金完了区分 = 9"
                Else
                    ky_bf_Str = ky_bf_Str + ", 入金完了区分 = 0"
                End If
                '
                ky_bf_Str = ky_bf_Str + ", ＵＰＤ日付 = '" + UP_YMD + "' "
                ky_bf_Str = ky_bf_Str + ", ＵＰＤ時間 = '" + UP_TIME + "' "
                ky_bf_Str = ky_bf_Str + " WHERE "
                ky_bf_Str = ky_bf_Str + " 入金予定№ = " + Karray(0)

                If MltIO.DbIndxMltKouFuc(DB_KBN, ky_bf_Str) = False Then
                    OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                    Return False
                End If

                tmp_Ix = tmp_Ix + 1
            ElseIf Row_idx > Max_Row_Cnt Or Tmp_Grid_Ix(tmp_Ix) < Row_idx Or _
                   (Tmp_Grid_Ix(tmp_Ix) = Row_idx And Tmp_Dsp_Ix(tmp_Ix) < Col_idx) Then
                tmp_Ix = tmp_Ix + 1
            Else
                Col_idx = Col_idx + 1
                If Col_idx > Max_Row_Retu Then
                    Col_idx = 3
                    Row_idx = Row_idx + 1
                End If
            End If
        Loop

        '
        kka_Str = ""
        ' Stores the next unused income number in control record key 1, so the next save continues
        ' after the numbers used here.
        kka_Str = kka_Str + "UPDATE システムコントロール情報 SET "
        kka_Str = kka_Str + " 家賃収入№ = " + CStr(Jikk_Lett_No) + " "
        kka_Str = kka_Str + " WHERE "
        kka_Str = kka_Str + " ＫＥＹ = 1"

        If MltIO.DbIndxMltKouFuc(DB_KBN, kka_Str) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
            Return False
        End If

        '
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Return False
        End If

        Return True

    End Function

End Class
