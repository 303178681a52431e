' Sets up and fills the payment guide screen: two routines lay out the DataGridViewEXA1 and
' DataGridViewEX2 grids, and a set of readers fetch single records by key into labels or shared
' arrays. SysCon_tbl_read must run before Yatin_Gaido_SET, because it sets Kei_Seiyy and SysCon_r,
' which turn an entered year into a stored year and back. Ohnar_tbl_read must also run first,
' because Ohnar_r(11) is the start date used when no date is entered. Yatin_Gaido_SET queries
' 家賃収入情報 for the entered 契約者№ and merges consecutive records that share date, account and month
' into one grid row with a running total. Every reader treats an array whose last element is "EOF"
' or "ERR" as no record.
Partial Public Class YK1I02F
    Inherits System.Windows.Forms.Form

    ' データーベース関係

    '======================================================================
    '                  ＤＡＴＡＧＲＩＤより　表示
    '======================================================================
    Private Sub dsp_Grid_medasi()


        '== デフォルト文字色 黒 (DataGridView) ==
        Try
            '<< ヘッダー項目 表示 >>
            '    物件名      Label20
            '    貸付区分    Label9 
            '    契約№      Label19
            '項目名   列No    高さ    幅     型     MAX   表示位置

            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 0, "物件名", Me.Label20.Size.Height, Me.Label20.Size.Width, "TEXT", "", "000")
            ' Columns 0 to 2 take their header height and width from Label20, Label9 and Label19,
            ' so resizing those labels in the designer resizes these grid columns to match.
            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 1, "貸付区分", Me.Label9.Size.Height, Me.Label9.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 2, "契約№", Me.Label19.Size.Height, Me.Label19.Size.Width, "TEXT", "", "000")
            ' Columns 3 to 12 have blank headers and, like the total column 13, all borrow
            ' Label16's size.
            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 3, "", Me.Label16.Size.Height, Me.Label16.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 4, "", Me.Label16.Size.Height, Me.Label16.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 5, "", Me.Label16.Size.Height, Me.Label16.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 6, "", Me.Label16.Size.Height, Me.Label16.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 7, "", Me.Label16.Size.Height, Me.Label16.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 8, "", Me.Label16.Size.Height, Me.Label16.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 9, "", Me.Label16.Size.Height, Me.Label16.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 10, "", Me.Label16.Size.Height, Me.Label16.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 11, "", Me.Label16.Size.Height, Me.Label16.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 12, "", Me.Label16.Size.Height, Me.Label16.Size.Width, "TEXT", "", "000")

            ' Column 13 is the last column here, and the NotSortable and Org_Grd_Mei lists below
            ' also stop at 13, so adding a column means extending all three lists.
            DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 13, "合　計", Me.Label16.Size.Height, Me.Label16.Size.Width, "TEXT", "", "000")

            '<< 列No 0 は 左揃え >>
            Me.DataGridViewEXA1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            '<< 前景色 背景 文字体 >>
            DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEXA1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

            '<< 並び順許可しない >>
            Me.DataGridViewEXA1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable         '物件名
            ' Each column is made not sortable one by one; a column added without its own line
            ' here keeps the grid's default sort mode.
            Me.DataGridViewEXA1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable         '貸付区分
            Me.DataGridViewEXA1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable         '契約№
            Me.DataGridViewEXA1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridViewEXA1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridViewEXA1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridViewEXA1.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridViewEXA1.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridViewEXA1.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridViewEXA1.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridViewEXA1.Columns(10).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridViewEXA1.Columns(11).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridViewEXA1.Columns(12).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridViewEXA1.Columns(13).SortMode = DataGridViewColumnSortMode.NotSortable         '合計

            '<< 行削除不可 >>
            Me.DataGridViewEXA1.AllowUserToDeleteRows = False

            '<< 表示 >>
            '項目設定 列No  色    型    表示位置
            '                1:中央 0:左 2:右
            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 0, 0, 2, 25)      '物件名
            ' Columns 3 to 12 are all set alike (1, 0) and differ from columns 0 to 2 and 13 in
            ' the two middle arguments, so a new month column copied from these lines keeps their
            ' styling.
            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 1, 0, 1, 25)      '貸付区分
            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 2, 0, 1, 25)      '契約№
            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 3, 1, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 4, 1, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 5, 1, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 6, 1, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 7, 1, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 8, 1, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 9, 1, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 10, 1, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 11, 1, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 12, 1, 0, 25)

            DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 13, 0, 0, 25)      '合計

            '<< 偶数行の背景色 >>
            Me.DataGridViewEXA1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            '<< 奇数行の背景色 >>
            Me.DataGridViewEXA1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

            '<< 列固定 >>
            Me.DataGridViewEXA1.Columns(2).Frozen = True
            ' Freezing column 2 also freezes every column to its left, so 物件名, 貸付区分 and 契約№ stay
            ' in view while columns 3 to 13 scroll sideways; the 2-pixel divider marks that edge.
            Me.DataGridViewEXA1.Columns(2).DividerWidth = 2


        Catch oExcept As Exception
            ' Any failure in the steps above, such as a column index beyond the grid's column
            ' count, is swallowed and the remaining steps are skipped, leaving the grid partly
            ' styled with no message.
            Exit Sub
        End Try

    End Sub
    '======================================================================
    '                  ＤＡＴＡＧＲＩＤより　表示
    '======================================================================
    Private Sub dsp_Gaido_yatin()


        '== デフォルト文字色 黒 (DataGridView) ==
        Try
            '<< ヘッダー項目 表示 >>
            '    入金日　　    DataGridViewEX2.Columns.Item(0)
            '    入金口座      DataGridViewEX2.Columns.Item(1) 
            '    金額　　      DataGridViewEX2.Columns.Item(2)
            '項目名   列No    高さ    幅     型     MAX   表示位置
            DspGridSet.Org_Grd_Hed(DataGridViewEX2, 0, "入　金　日", 35, 250, "TEXT", "", "000")
            ' Unlike the other grid, these widths are fixed numbers rather than label sizes.
            DspGridSet.Org_Grd_Hed(DataGridViewEX2, 1, "入金口座", 35, 390, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX2, 2, "金　額", 35, 140, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX2, 3, "何月分賃料", 35, 200, "TEXT", "", "000")

            ' The three search columns get width 0 and are hidden below; Yatin_Gaido_SET fills
            ' them with raw keys (the date string, the two-digit account number and the month
            ' string) beside the formatted display text.
            DspGridSet.Org_Grd_Hed(DataGridViewEX2, 4, "サーチ用入金日", 35, 0, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX2, 5, "サーチ用入金口座", 35, 0, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX2, 6, "サーチ用何月分賃料", 35, 0, "TEXT", "", "000")

            ' These look-ups go by column name, so they work only if Org_Grd_Hed names each column
            ' with the header text passed; otherwise the access throws, the Catch exits, and the
            ' later style steps are not applied.
            Me.DataGridViewEX2.Columns.Item("サーチ用入金日").Visible = False
            Me.DataGridViewEX2.Columns.Item("サーチ用入金口座").Visible = False
            Me.DataGridViewEX2.Columns.Item("サーチ用何月分賃料").Visible = False

            '<< 列No 1 は 左揃え >>
            Me.DataGridViewEX2.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            '<< 前景色 背景 文字体 >>
            DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX2,
                                           Color.Azure, Color.Black, _
                                           "ＭＳ ゴシック", 11, _
                                           FontStyle.Bold)

            '<< 並び順許可しない >>
            Me.DataGridViewEX2.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable         '入金日
            Me.DataGridViewEX2.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable         '入金口座
            Me.DataGridViewEX2.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable         '金額
            Me.DataGridViewEX2.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable         '何月分賃料
            Me.DataGridViewEX2.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable         'サーチ用　入金日
            Me.DataGridViewEX2.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable         'サーチ用　入金口座
            Me.DataGridViewEX2.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable         'サーチ用　何月分賃料

            '<< 行削除不可 >>
            Me.DataGridViewEX2.AllowUserToDeleteRows = False

            '<< 表示 >>
            '項目設定 列No  色    型    表示位置
            '                1:中央 0:左 2:右
            DspGridSet.Org_Grd_Mei(DataGridViewEX2, 0, 0, 1, 25)    '入金日
            DspGridSet.Org_Grd_Mei(DataGridViewEX2, 1, 0, 2, 25)    '入金口座
            DspGridSet.Org_Grd_Mei(DataGridViewEX2, 2, 0, 0, 25)    '金額
            DspGridSet.Org_Grd_Mei(DataGridViewEX2, 3, 0, 1, 25)    '何月分賃料

            DspGridSet.Org_Grd_Mei(DataGridViewEX2, 4, 0, 0, 25)    'サーチ用　入金日
            DspGridSet.Org_Grd_Mei(DataGridViewEX2, 5, 0, 0, 25)    'サーチ用　入金口座
            DspGridSet.Org_Grd_Mei(DataGridViewEX2, 6, 0, 0, 25)    'サーチ用　何月分賃料

            '<< 偶数行の背景色 >>
            Me.DataGridViewEX2.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            '<< 奇数行の背景色 >>
            Me.DataGridViewEX2.AlternatingRowsDefaultCellStyle.BackColor = Color.White

        Catch oExcept As Exception
            Exit Sub
        End Try


    End Sub
    '======================================================================
    '
    '                      入金データー読込 
    '
    '======================================================================
    Private Sub Yatin_Gaido_SET()
        Dim Sel_cmd As String
        Dim Wk_Sel_cmd As String
        Dim Idx_r() As String
        Dim Lenn As Integer
        Dim Row_Idx As Integer
        Dim Wk_YY As String
        Dim Wk_STR As String
        '入金口座情報取得
        '入金口座情報　変数
        Dim Wk_KouzaNO As String
        Dim Wk_KouzaNo_r() As String
        Dim KouzaNo_idx As Integer
        Dim Wk_Rec_flg As String
        Dim Wk_EdaBan As String
        Dim Max_Count As Integer
        Dim Wk_kensu As String
        Dim Wk_Bukken As String
        Dim Wk_Sikibetu_code As String
        Dim WK_KINGAKU As Double
        Dim Wk_Pre_Sikibetu_code As String
        Dim Wk_Pre_Kouzano As String
        Dim WW_Kei_Seiyy As Long
        Dim WK_KINGAKU_Ztai As Double


        '初期化
        Sel_cmd = ""
        Wk_Sel_cmd = ""
        Wk_YY = ""
        Wk_KouzaNO = ""
        Row_Idx = 0
        WW_Kei_Seiyy = 0
        KouzaNo_idx = 0
        WK_KINGAKU = 0
        Wk_Bukken = ""
        Wk_Sikibetu_code = ""
        Wk_EdaBan = ""
        Max_Count = 0
        Wk_Rec_flg = ""
        Wk_Pre_Kouzano = ""
        Wk_kensu = ""
        Wk_Pre_Sikibetu_code = ""
        WK_KINGAKU_Ztai = 0


        '処理が開始されたら　年月で計算
        If Me.Text_YY.Text <> "" And Me.Text_MM.Text <> "" _
            And Me.Text_DD.Text <> "" Then
            '入金日が入力された時の処理
            '年のみ変換

            Wk_YY = Format(CInt(Me.Text_YY.Text) + Kei_Seiyy, "0000")

            ' Example: with Text_YY "5", Kei_Seiyy 2018, month "4" and day "15", Wk_YY is "2023"
            ' and Wk_STR is "20230415", the eight-digit form compared with 入金日; CInt throws on
            ' non-numeric text and nothing here catches it.
            Wk_STR = Format(CInt(Wk_YY), "0000") _
                    & Format(CInt(Me.Text_MM.Text), "00") _
                    & Format(CInt(Me.Text_DD.Text), "00")

            ' Flag 1 means an exact-date search; the Integer is stored into a String and later
            ' compared with = 1, which works under loose type conversion.
            Wk_Rec_flg = 1

        Else
            '入金日が未入力時の処理
            Wk_Rec_flg = 2
            ' When any of the three date boxes is blank, the search instead lists everything from
            ' Ohnar_r(11) onward, so Ohnar_r must already be filled.
            Wk_STR = Ohnar_r(11)

        End If

        Sel_cmd = "SELECT * FROM 家賃収入情報 "

        If Wk_Rec_flg = 1 Then
            ' Single quotes in the date text are doubled before it goes into the literal, and the
            ' contract number below passes through Val, which yields 0 for non-numeric text.
            Sel_cmd = Sel_cmd & " WHERE 入金日 = '" & Replace(Wk_STR, "'", "''") & "' AND "
        Else
            Sel_cmd = Sel_cmd & " WHERE 入金日 >= '" & Replace(Wk_STR, "'", "''") & "' AND "
        End If

        Sel_cmd = Sel_cmd & " 契約者№ = " & Val(Me.Text_KeiYakuShyaNo.Text) & " AND "
        ' Records with データ区分 8 or 9, and any with 決算更新区分 other than 0, are left out.
        Sel_cmd = Sel_cmd & " データ区分 <> 9 AND "
        Sel_cmd = Sel_cmd & " データ区分 <> 8 AND "
        Sel_cmd = Sel_cmd & " 決算更新区分 = 0 "

        ' This order places records that share date, account and month next to each other, which
        ' the merge in the loop below relies on.
        Sel_cmd = Sel_cmd & " ORDER BY 入金日,入金口座,処理月"
        '契約者№ = 入力されたデーター
        Idx_r = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, Sel_cmd, "家賃収入情報")

        ' Lenn is taken from this first array and reused for every later read, so each record
        ' array is expected to have the same length, with its status marker in the last slot.
        Lenn = Idx_r.Length - 1
        ' When nothing matches, the grid is emptied and the sub leaves here.
        If Idx_r(Lenn) = "EOF" Or Idx_r(Lenn) = "ERR" Then
            ' Setting RowCount to Row_Idx (still 0) clears rows left from an earlier search.
            Me.DataGridViewEX2.RowCount = Row_Idx
            Exit Sub
        End If

        '期初めより下を表示
        Me.DataGridViewEX2.RowCount = Row_Idx

        Do Until Idx_r(Lenn) = "EOF" Or Idx_r(Lenn) = "ERR"

            '次レコードをREAD
            Idx_r = MltRead.DbIndxMltReadFuc(DB_KBN)
            'データの終了かチェック
            If Idx_r(Lenn) = "EOF" Or Idx_r(Lenn) = "ERR" Then       'EOF）データーの終わりの場合
                Exit Do
            End If

            ' A new grid row starts when the date (4), account (15) or processing month (3)
            ' differs from the previous record; otherwise the record's amounts are added to the
            ' current row. Example: two records 20230415 / account 3 / 202304 with amounts 50000+0
            ' and 3000+0 give one row showing 53,000.
            If Wk_Pre_Sikibetu_code <> Idx_r(4) Or Wk_Pre_Kouzano <> Idx_r(15) Or _
               Wk_kensu <> Idx_r(3) Then

                Wk_Pre_Kouzano = Idx_r(15)
                Wk_kensu = Idx_r(3)
                Wk_Pre_Sikibetu_code = Idx_r(4)

                'ＤＡＴＡＧＲＩＤの下にデーターをセット
                '家賃DBの口座№より、入金口座情報を取得表示
                WK_KINGAKU_Ztai = 0

                ' Rows are added one at a time by raising RowCount, so Row_Idx - 1 is always the
                ' index of the row being filled.
                Row_Idx = Row_Idx + 1
                '期初めより下を表示　
                Me.DataGridViewEX2.RowCount = Row_Idx

                Wk_Sel_cmd = "SELECT * FROM 入金口座情報" & _
                             " WHERE 入金口座番号 = " & Val(Idx_r(15))

                ' If the account number has no match, column 1 stays blank while the other cells
                ' of the row are still filled.
                Wk_KouzaNo_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Wk_Sel_cmd, "入金口座情報", "")
                KouzaNo_idx = Wk_KouzaNo_r.Length - 1
                If Not (Wk_KouzaNo_r(KouzaNo_idx) = "EOF") And _
                        Not (Wk_KouzaNo_r(KouzaNo_idx) = "ERR") Then
                    DataGridViewEX2(1, Row_Idx - 1).Value = Wk_KouzaNo_r(1)
                End If


                '入金日日
                Wk_YY = Format(CInt(Mid(Idx_r(4), 1, 4)) - Kei_Seiyy, "00")

                ' The stored year is turned back by subtracting Kei_Seiyy and prefixing
                ' SysCon_r(17): for 20230415 with Kei_Seiyy 2018, this gives SysCon_r(17) followed
                ' by "05年04月15日".
                Wk_YY = SysCon_r(17) & Wk_YY & "年" & _
                           Format(CInt(Mid(Idx_r(4), 5, 2)), "00") & _
                           "月" & _
                           Format(CInt(Mid(Idx_r(4), 7, 2)), "00") & _
                           "日"

                DataGridViewEX2(0, Row_Idx - 1).Value = Wk_YY

                ' WK_KINGAKU_Ztai is a Double, so adding the string fields 18 and 19 converts them
                ' to numbers rather than joining text; since it was reset to 0 for the new row, it
                ' becomes that row's running total.
                WK_KINGAKU_Ztai = WK_KINGAKU_Ztai + Idx_r(18) + Idx_r(19)
                DataGridViewEX2(2, Row_Idx - 1).Value = _
                            Format(WK_KINGAKU_Ztai, "#,##0")

                '何月分　処理月
                Wk_YY = Format(CInt(Mid(Idx_r(3), 1, 4)) - Kei_Seiyy, "00")

                ' Idx_r(3) is read as YYYYMM with the same offset, e.g. 202304 with Kei_Seiyy 2018
                ' becomes SysCon_r(17) followed by "05年04月分".
                Wk_YY = SysCon_r(17) & Wk_YY & "年" & _
                           Format(CInt(Mid(Idx_r(3), 5, 2)), "00") & _
                           "月分"
                DataGridViewEX2(3, Row_Idx - 1).Value = Wk_YY

                '措置　サーチ用
                DataGridViewEX2(4, Row_Idx - 1).Value = Idx_r(4)
                ' The account number is padded to two digits (3 becomes "03"), while the date and
                ' month are kept exactly as stored, so searches can match without parsing the
                ' display text.
                DataGridViewEX2(5, Row_Idx - 1).Value = Format(CInt(Idx_r(15)), "00")
                DataGridViewEX2(6, Row_Idx - 1).Value = Idx_r(3)

            Else
                ' Only the amount cell is rewritten for a merged record; the date, account and
                ' month cells keep the first record's values.
                WK_KINGAKU_Ztai = WK_KINGAKU_Ztai + Idx_r(18) + Idx_r(19)
                DataGridViewEX2(2, Row_Idx - 1).Value = _
                            Format(WK_KINGAKU_Ztai, "#,##0")
            End If
        Loop

        Return

    End Sub
    '======================================================================
    '
    '                      オーナー基本情報
    '
    '======================================================================
    Private Sub Ohnar_tbl_read()
        Dim sel_text As String
        Dim lenn As Integer


        'オーナー基本情報参照
        sel_text = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"
        ' Reads the single record with ＫＥＹ = 1 into the shared Ohnar_r array, whose field 11 is
        ' the start date Yatin_Gaido_SET uses when no date is entered.
        Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sel_text, "オーナー基本情報", "オーナー基本情報は存在しません。")

        lenn = Ohnar_r.Length - 1
        If Not (Ohnar_r(lenn) = "EOF") And Not (Ohnar_r(lenn) = "ERR") Then

        Else
            ' Application.Exit returns to the caller, so code after the call to this method still
            ' runs before the forms close.
            Application.Exit()

        End If

    End Sub
    '======================================================================
    '
    '                      システムコントロール基本情報
    '
    '======================================================================
    Private Sub SysCon_tbl_read()
        Dim sel_text As String
        Dim lenn As Integer


        'システムコントロール情報参照
        sel_text = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"
        ' Field 17 is shown in both labels and used as the prefix of every displayed date; field
        ' 18 becomes Kei_Seiyy, the amount added to an entered year and subtracted from stored
        ' years, and CInt throws if it is not numeric.
        SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sel_text, "システムコントロール情報", "システムコントロール情報は存在しません。")

        lenn = SysCon_r.Length - 1
        If Not (SysCon_r(lenn) = "EOF") And _
              Not (SysCon_r(lenn) = "ERR") Then
            Labe_RekiNM.Text = SysCon_r(17)
            Labe_NyuRekiNM.Text = SysCon_r(17)

            Kei_Seiyy = CInt(SysCon_r(18))
        Else

            Application.Exit()

        End If

    End Sub

    '======================================================================
    '
    '                      入金口座情報
    '
    '======================================================================
    Private Sub NyuKouza_tbl_read()
        Dim sel_text As String
        Dim lenn As Integer
        Dim Kouza_r() As String

        '入金口座情報　
        sel_text = "SELECT * FROM 入金口座情報 WHERE 入金口座番号 = " & _
                Val(Label_KouzaNo.Text)
        ' The account number comes from Label_KouzaNo through Val, so non-numeric text queries
        ' account 0.
        Kouza_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sel_text, "入金口座情報", "入金口座情報は存在しません。")

        lenn = Kouza_r.Length - 1
        If Not (Kouza_r(lenn) = "EOF") And _
                Not (Kouza_r(lenn) = "ERR") Then

            ' On no match, the name label keeps its previous text, unlike the property and
            ' contract readers, which clear theirs.
            Labe_NyuKouzaNm.Text = Kouza_r(1)

        End If


    End Sub
    '======================================================================
    '
    '                      物件ヘッダー情報
    '
    '======================================================================
    Private Sub BukenHed_tbl_read()
        Dim sel_text As String
        Dim lenn As Integer
        Dim BukenHed_r() As String
        sel_text = ""
        ' The query is built only when a loan kind has been entered, and it must match both the
        ' property code and the loan kind.
        If Not (Me.Text_KashiKbn.Text = "") Then
            '既に移動されたレコードを取得
            sel_text = "SELECT * FROM 物件ヘッダー情報 WHERE 物件コード = " & _
                            Val(Me.Text_BukenCD.Text) & " AND "

            sel_text = sel_text & "貸付区分 = " & _
                            Val(Me.Text_KashiKbn.Text)

        End If
        BukenHed_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sel_text, "物件ヘッダー情報", "物件ヘッダー情報は存在しません。")

        lenn = BukenHed_r.Length - 1
        If Not (BukenHed_r(lenn) = "EOF") And _
            Not (BukenHed_r(lenn) = "ERR") Then
            ' Field 3 is the property name; on a miss, the label is cleared and focus returns to
            ' the loan kind box for re-entry.
            Me.Labe_BukenNM.Text = BukenHed_r(3)
        Else
            Me.Labe_BukenNM.Text = ""
            Me.Text_KashiKbn.Focus()
        End If


    End Sub
    '======================================================================
    '
    '                      契約者情報
    '
    '======================================================================
    Private Sub Keiyaku_tbl_read()
        Dim sel_text As String
        Dim lenn As Integer
        Dim Keiyaku_r() As String


        sel_text = "SELECT * FROM 契約者情報 WHERE 契約者№ = " & _
              Val(Me.Text_KeiYakuShyaNo.Text)
        Keiyaku_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sel_text, "契約者情報", "契約者情報は存在しません。")

        lenn = Keiyaku_r.Length - 1
        If Not (Keiyaku_r(lenn) = "EOF") And _
            Not (Keiyaku_r(lenn) = "ERR") Then

            ' On a miss, the name is cleared and focus returns to the contract number box so the
            ' user can correct it.
            Me.Labe_Name.Text = Keiyaku_r(1)

        Else
            Me.Labe_Name.Text = ""
            Me.Text_KeiYakuShyaNo.Focus()
        End If
    End Sub
    '======================================================================
    '          入力チェック
    '======================================================================
    Private Function EntChk_Proc()

        '入金日
        If Me.Text_YY.Text = "" Then
            ' The checks run in screen order and stop at the first blank box, focusing it; only
            ' emptiness is tested, not whether the text is numeric or a real date.
            Me.Text_YY.Focus()
            Return False
        End If

        If Me.Text_MM.Text = "" Then
            Me.Text_MM.Focus()
            Return False
        End If
        If Me.Text_DD.Text = "" Then
            Me.Text_DD.Focus()
            Return False
        End If

        If Me.Text_Nyu_Kin.Text = "" Then
            Me.Text_Nyu_Kin.Focus()
            Return False
        End If
        If Me.Text_FuriTesu.Text = "" Then
            Me.Text_FuriTesu.Focus()
            Return False
        End If
        ' True comes back only when all five boxes hold text; with no declared return type, the
        ' function returns an Object holding the Boolean.
        Return True
    End Function

End Class
