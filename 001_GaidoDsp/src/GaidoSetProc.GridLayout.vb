' Sets up a grid, passed in as a late-bound object, in one of ten fixed column layouts chosen by a
' number from 1 to 10. It applies header texts, header alignment, disabled sorting, blocked row
' deletion and striped row colours. Gaido_Set runs exactly one branch per number. Each branch
' first passes its header texts and settings to DspGridSet.Org_Grd_Hed, then works on those
' columns by index or by name. It then calls DspGridSet.Org_Grd_Hed_IroFont and
' DspGridSet.Org_Grd_Mei and finally sets the row colours. The result is the text form of a
' Boolean: "True" when every step of the chosen branch ran without an exception, and "False"
' otherwise or when the number is outside 1 to 10.
Partial Public Class GaidoSetProc

#Region "外部データをDataGridViewに表示(Gaido_Set)"
    ''' <summary>
    ''' objNM is typed Object, so Columns, RowsDefaultCellStyle and AllowUserToDeleteRows are
    ''' resolved at run time. Passing an object without them, or a grid with no column at an index a
    ''' branch uses, makes that branch throw, and its catch turns the throw into "False". Gaido_Set
    ''' is assigned True or False and converted to String on assignment, so callers get "True" or
    ''' "False", not a Boolean.
    ''' </summary>
    Public Function Gaido_Set(ByVal objNM As Object, ByVal Gaido_No As Integer) As String

        ' Layout 1 has eight columns, indexes 0 to 7, in the order given to Org_Grd_Hed. Every
        ' later statement in this branch refers to them by those indexes, so inserting or
        ' reordering a header call means renumbering the alignment, sort-mode and Org_Grd_Mei
        ' lines to match.
        If Gaido_No = 1 Then                        '賃貸契約検索

            'データグリッドビュー用の列項目名称を現在のレコードセットより設定
            Try

                ' The fifth arguments in this layout add up to 1354 (100 + 98 + 170 + 222 + 82 +
                ' 94 + 402 + 186). In layouts 2 to 10 the fifth arguments of the columns left
                ' visible each total 980.
                Call DspGridSet.Org_Grd_Hed(objNM, 0, "賃貸契約№", 35, 100, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 1, "更新回数", 35, 98, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 2, "氏名", 35, 170, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 3, "物件", 35, 222, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 4, "貸付区分", 35, 82, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 5, "契約№", 35, 94, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 6, "契約期間", 35, 402, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 7, "解約日", 35, 186, "TEXT", "", "000")

                ' These lines change only the header cells, not the data cells below them.
                objNM.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                '標準色
                Call DspGridSet.Org_Grd_Hed_IroFont(objNM, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

                '列ヘッダーソート不可
                objNM.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                ' With NotSortable, clicking a header neither reorders the rows nor shows a sort
                ' glyph, so rows stay in the order they were added to the grid.
                objNM.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable

                '行削除不可
                objNM.AllowUserToDeleteRows = False

                '列の幅を設定
                Call DspGridSet.Org_Grd_Mei(objNM, 0, 0, 0, 25)
                ' In every Org_Grd_Mei call in this method the third argument is 0 and the fifth
                ' is 25. Only the column index and the fourth argument (0, 1 or 2) vary; here
                ' columns 0 and 1 get 0 and columns 2 to 7 get 2.
                Call DspGridSet.Org_Grd_Mei(objNM, 1, 0, 0, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 2, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 3, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 4, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 5, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 6, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 7, 0, 2, 25)
                'データグリッドビュー行の背景色
                objNM.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke '獲得した色に設定する
                ' Together with the line above this stripes the rows. The alternating style
                ' applies to odd-indexed rows, so rows 0, 2, 4 show WhiteSmoke and rows 1, 3, 5
                ' show White.
                objNM.AlternatingRowsDefaultCellStyle.BackColor = Color.White

                ' Reached only when every statement above in this branch succeeded; the value is
                ' stored as the string "True".
                Gaido_Set = True
            Catch ex As Exception
                ' Any exception from the calls or property accesses above ends up here. Steps
                ' already done are not undone, so the grid can be left partly configured while the
                ' caller sees "False".
                Gaido_Set = False
            End Try
        ElseIf Gaido_No = 2 Then                        '契約者検索

            'データグリッドビュー用の列項目名称を現在のレコードセットより設定
            Try

                ' Layout 2 uses six columns, indexes 0 to 5, and its fifth arguments total 980 (98
                ' + 144 + 366 + 124 + 124 + 124).
                Call DspGridSet.Org_Grd_Hed(objNM, 0, "契約者№", 35, 98, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 1, "氏名", 35, 144, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 2, "住所", 35, 366, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 3, "電話番号", 35, 124, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 4, "携帯番号", 35, 124, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 5, "使用者", 35, 124, "TEXT", "", "000")

                ' All six headers are left-aligned; the indexes must stay in step with the
                ' Org_Grd_Hed calls above.
                objNM.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                '標準色
                Call DspGridSet.Org_Grd_Hed_IroFont(objNM, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

                '列ヘッダーソート不可
                objNM.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Every one of the six columns is made non-sortable, matching the header count.
                objNM.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable

                '行削除不可
                objNM.AllowUserToDeleteRows = False

                '列の幅を設定
                Call DspGridSet.Org_Grd_Mei(objNM, 0, 0, 1, 25)
                ' Here only column 0 gets 1 as the fourth argument, while columns 1 to 5 get 2.
                Call DspGridSet.Org_Grd_Mei(objNM, 1, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 2, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 3, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 4, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 5, 0, 2, 25)
                'データグリッドビュー行の背景色
                objNM.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke '獲得した色に設定する
                ' Same striping as every other layout: even-indexed rows WhiteSmoke, odd-indexed
                ' rows White.
                objNM.AlternatingRowsDefaultCellStyle.BackColor = Color.White

                ' Success value for layout 2, stored as "True".
                Gaido_Set = True
            Catch ex As Exception
                ' A failure part-way leaves the earlier settings on the grid and returns "False".
                Gaido_Set = False
            End Try
        ElseIf Gaido_No = 3 Then                        '物件検索

            'データグリッドビュー用の列項目名称を現在のレコードセットより設定
            Try

                ' Layout 3 has four columns, indexes 0 to 3; the fifth arguments total 980 (142 +
                ' 142 + 142 + 554).
                Call DspGridSet.Org_Grd_Hed(objNM, 0, "物件コード", 35, 142, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 1, "物件区分", 35, 142, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 2, "貸付区分", 35, 142, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 3, "物件名称", 35, 554, "TEXT", "", "000")

                ' All four headers, indexes 0 to 3, are left-aligned.
                objNM.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                '標準色
                Call DspGridSet.Org_Grd_Hed_IroFont(objNM, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

                '列ヘッダーソート不可
                objNM.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Sorting is switched off for every one of the four columns.
                objNM.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable

                '行削除不可
                objNM.AllowUserToDeleteRows = False

                '列の幅を設定
                Call DspGridSet.Org_Grd_Mei(objNM, 0, 0, 2, 25)
                ' All four columns get 2 as the fourth argument.
                Call DspGridSet.Org_Grd_Mei(objNM, 1, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 2, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 3, 0, 2, 25)
                'データグリッドビュー行の背景色
                objNM.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke '獲得した色に設定する
                ' Rows alternate WhiteSmoke and White as in the other layouts.
                objNM.AlternatingRowsDefaultCellStyle.BackColor = Color.White

                ' Success value for layout 3.
                Gaido_Set = True
            Catch ex As Exception
                ' Exceptions in layout 3 end here with "False"; earlier steps stay applied.
                Gaido_Set = False
            End Try
        ElseIf Gaido_No = 4 Then                        '空室賃貸契約(ST_38_料金支払済通知確認)検索

            'データグリッドビュー用の列項目名称を現在のレコードセットより設定
            Try

                ' Layout 4 has three columns, indexes 0 to 2; the fifth arguments total 980 (98 +
                ' 142 + 740).
                Call DspGridSet.Org_Grd_Hed(objNM, 0, "契約№", 35, 98, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 1, "貸付面積", 35, 142, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 2, "空室予定日", 35, 740, "TEXT", "", "000")

                ' All three headers are left-aligned.
                objNM.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                '標準色
                Call DspGridSet.Org_Grd_Hed_IroFont(objNM, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

                '列ヘッダーソート不可
                objNM.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Sorting is off for all three columns, so the list keeps its loaded order.
                objNM.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable


                '行削除不可
                objNM.AllowUserToDeleteRows = False

                '列の幅を設定
                Call DspGridSet.Org_Grd_Mei(objNM, 0, 0, 0, 25)
                ' The three columns get 0, 1 and 2 in turn as the fourth argument; this is the
                ' only layout that uses all three values in column order.
                Call DspGridSet.Org_Grd_Mei(objNM, 1, 0, 1, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 2, 0, 2, 25)
                'データグリッドビュー行の背景色
                objNM.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke '獲得した色に設定する
                ' Odd-indexed rows get White, even-indexed rows keep WhiteSmoke.
                objNM.AlternatingRowsDefaultCellStyle.BackColor = Color.White

                ' Success value for layout 4.
                Gaido_Set = True
            Catch ex As Exception
                ' Layout 4 failures return "False" without undoing earlier settings.
                Gaido_Set = False
            End Try
        ElseIf Gaido_No = 5 Then                        '金融機関検索

            'データグリッドビュー用の列項目名称を現在のレコードセットより設定
            Try

                ' Layout 5 has only two columns; the fifth arguments total 980 (100 + 880).
                Call DspGridSet.Org_Grd_Hed(objNM, 0, "入金口座", 35, 100, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 1, "名", 35, 880, "TEXT", "", "000")

                ' Only column 1's header is left-aligned here; column 0's header alignment is not
                ' touched by this method.
                objNM.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                '標準色
                Call DspGridSet.Org_Grd_Hed_IroFont(objNM, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

                '列ヘッダーソート不可
                objNM.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Both columns are made non-sortable.
                objNM.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

                '行削除不可
                objNM.AllowUserToDeleteRows = False

                '列の幅を設定
                Call DspGridSet.Org_Grd_Mei(objNM, 0, 0, 1, 25)
                ' Column 0 gets 1 and column 1 gets 2 as the fourth argument.
                Call DspGridSet.Org_Grd_Mei(objNM, 1, 0, 2, 25)
                'データグリッドビュー行の背景色
                objNM.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke '獲得した色に設定する
                ' Rows alternate WhiteSmoke and White.
                objNM.AlternatingRowsDefaultCellStyle.BackColor = Color.White

                ' Success value for layout 5.
                Gaido_Set = True
            Catch ex As Exception
                ' Layout 5 failures return "False".
                Gaido_Set = False
            End Try
        ElseIf Gaido_No = 6 Then                        '賃貸契約内訳検索

            'データグリッドビュー用の列項目名称を現在のレコードセットより設定
            Try

                ' Layout 6 has five columns, indexes 0 to 4; the fifth arguments total 980 (400 +
                ' 142 + 98 + 240 + 100).
                Call DspGridSet.Org_Grd_Hed(objNM, 0, "物件名", 35, 400, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 1, "貸付区分", 35, 142, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 2, "契約№", 35, 98, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 3, "契約期間", 35, 240, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 4, "更新回数", 35, 100, "TEXT", "", "000")

                ' All five headers are left-aligned.
                objNM.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                '標準色
                Call DspGridSet.Org_Grd_Hed_IroFont(objNM, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

                '列ヘッダーソート不可
                objNM.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Sorting is off for indexes 0 to 4.
                objNM.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

                '行削除不可
                objNM.AllowUserToDeleteRows = False

                '列の幅を設定
                Call DspGridSet.Org_Grd_Mei(objNM, 0, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 1, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 2, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 3, 0, 2, 25)
                ' The last column gets 1, while columns 0 to 3 get 2.
                Call DspGridSet.Org_Grd_Mei(objNM, 4, 0, 1, 25)
                'データグリッドビュー行の背景色
                objNM.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke '獲得した色に設定する
                ' Same striping as the other layouts.
                objNM.AlternatingRowsDefaultCellStyle.BackColor = Color.White

                ' Success value for layout 6.
                Gaido_Set = True
            Catch ex As Exception
                ' Layout 6 failures return "False".
                Gaido_Set = False
            End Try
        ElseIf Gaido_No = 7 Then                        '賃貸契約全体検索

            'データグリッドビュー用の列項目名称を現在のレコードセットより設定
            Try

                ' Layout 7 has seven columns, indexes 0 to 6. Only the first five are shown; their
                ' fifth arguments total 980 (100 + 122 + 170 + 402 + 186).
                Call DspGridSet.Org_Grd_Hed(objNM, 0, "契約№", 35, 100, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 1, "契約者№", 35, 122, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 2, "氏名", 35, 170, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 3, "契約期間", 35, 402, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 4, "解約日", 35, 186, "TEXT", "", "000")
                ' Columns 5 and 6 are hidden below but still hold indexes 5 and 6, which is why
                ' the sort-mode and Org_Grd_Mei lines run up to index 6.
                Call DspGridSet.Org_Grd_Hed(objNM, 5, "賃貸契約№", 35, 100, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 6, "更新回数", 35, 80, "TEXT", "", "000")

                ' Columns(string) looks a column up by its Name, so this works only if a column
                ' with exactly that name exists when it runs; otherwise the access fails and the
                ' branch returns "False". A hidden column stays in the grid with its cell values,
                ' so code can still read them from a row although the user does not see them.
                objNM.Columns("賃貸契約№").Visible = False
                objNM.Columns("更新回数").Visible = False
                ' Only column 2's header is left-aligned in this layout.
                objNM.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                '標準色
                Call DspGridSet.Org_Grd_Hed_IroFont(objNM, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

                '列ヘッダーソート不可
                objNM.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Hidden columns are made non-sortable as well; all seven indexes are covered.
                objNM.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable

                '行削除不可
                objNM.AllowUserToDeleteRows = False

                '列の幅を設定
                Call DspGridSet.Org_Grd_Mei(objNM, 0, 0, 1, 25)
                ' Visible columns 0, 1, 3 and 4 get 1 and column 2 gets 2 as the fourth argument.
                Call DspGridSet.Org_Grd_Mei(objNM, 1, 0, 1, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 2, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 3, 0, 1, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 4, 0, 1, 25)
                ' Both hidden columns get 0, as in layouts 8 and 10, whereas layout 9 gives its
                ' hidden columns 2.
                Call DspGridSet.Org_Grd_Mei(objNM, 5, 0, 0, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 6, 0, 0, 25)

                'データグリッドビュー行の背景色
                objNM.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke '獲得した色に設定する
                ' Rows alternate WhiteSmoke and White.
                objNM.AlternatingRowsDefaultCellStyle.BackColor = Color.White

                ' Success value for layout 7.
                Gaido_Set = True
            Catch ex As Exception
                ' Layout 7 failures, including a missing column name above, return "False".
                Gaido_Set = False
            End Try

        ElseIf Gaido_No = 8 Then                        '賃貸契約内訳(全体)検索

            'データグリッドビュー用の列項目名称を現在のレコードセットより設定
            Try

                ' Layout 8 has seven columns with the same hidden pair at indexes 5 and 6. The
                ' visible fifth arguments total 980 (222 + 122 + 100 + 350 + 186).
                Call DspGridSet.Org_Grd_Hed(objNM, 0, "物件", 35, 222, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 1, "貸付区分", 35, 122, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 2, "契約№", 35, 100, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 3, "契約期間", 35, 350, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 4, "解約日", 35, 186, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 5, "賃貸契約№", 35, 100, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 6, "更新回数", 35, 80, "TEXT", "", "000")

                ' Both lookups are by Name, so these exact names must match columns in the grid or
                ' the branch stops here with "False".
                objNM.Columns("賃貸契約№").Visible = False
                objNM.Columns("更新回数").Visible = False
                ' Headers 0 and 1 are left-aligned; headers 2 to 4 keep their alignment.
                objNM.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                '標準色
                Call DspGridSet.Org_Grd_Hed_IroFont(objNM, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

                '列ヘッダーソート不可
                objNM.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                ' All seven indexes, hidden ones included, are made non-sortable.
                objNM.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable

                '行削除不可
                objNM.AllowUserToDeleteRows = False

                '列の幅を設定
                Call DspGridSet.Org_Grd_Mei(objNM, 0, 0, 2, 25)
                ' Columns 0 and 1 get 2, columns 2 to 4 get 1, and the hidden columns 5 and 6 get
                ' 0.
                Call DspGridSet.Org_Grd_Mei(objNM, 1, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 2, 0, 1, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 3, 0, 1, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 4, 0, 1, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 5, 0, 0, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 6, 0, 0, 25)

                'データグリッドビュー行の背景色
                objNM.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke '獲得した色に設定する
                ' Same striping as the other layouts.
                objNM.AlternatingRowsDefaultCellStyle.BackColor = Color.White

                ' Success value for layout 8.
                Gaido_Set = True
            Catch ex As Exception
                ' Layout 8 failures return "False".
                Gaido_Set = False
            End Try

        ElseIf Gaido_No = 9 Then                        '解約済み賃貸契約検索

            'データグリッドビュー用の列項目名称を現在のレコードセットより設定
            Try

                ' Layout 9 has eleven columns, indexes 0 to 10. The first six are shown and their
                ' fifth arguments total 980 (100 + 186 + 280 + 122 + 100 + 192).
                Call DspGridSet.Org_Grd_Hed(objNM, 0, "行　№", 35, 100, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 1, "解約日", 35, 186, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 2, "物件", 35, 280, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 3, "貸付区分", 35, 122, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 4, "契約№", 35, 100, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 5, "契約者名", 35, 192, "TEXT", "", "000")
                ' This column and the four after it get 0 as the fifth argument and are all hidden
                ' by name below.
                Call DspGridSet.Org_Grd_Hed(objNM, 6, "物件CD", 35, 0, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 7, "貸付区分コード", 35, 0, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 8, "契約者CD", 35, 0, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 9, "賃貸契約№", 35, 0, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 10, "更新回数", 35, 0, "TEXT", "", "000")

                ' Five name lookups follow; the first name with no matching column stops the
                ' branch at that point, leaving the remaining columns visible, and returns
                ' "False".
                objNM.Columns("物件CD").Visible = False
                objNM.Columns("貸付区分コード").Visible = False
                objNM.Columns("契約者CD").Visible = False
                objNM.Columns("賃貸契約№").Visible = False
                objNM.Columns("更新回数").Visible = False
                ' Headers 1, 2, 3 and 5 are left-aligned; headers 0 and 4 are left as they are.
                objNM.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                '標準色
                Call DspGridSet.Org_Grd_Hed_IroFont(objNM, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

                '列ヘッダーソート不可
                objNM.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Sorting is disabled across all eleven indexes, hidden columns included.
                objNM.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Index 10 is the highest used anywhere in this method, so this layout needs at
                ' least eleven columns.
                objNM.Columns(10).SortMode = DataGridViewColumnSortMode.NotSortable

                '行削除不可
                objNM.AllowUserToDeleteRows = False

                '列の幅を設定
                Call DspGridSet.Org_Grd_Mei(objNM, 0, 0, 1, 25)
                ' Visible columns 0, 1 and 4 get 1; columns 2, 3 and 5, and every hidden column 6
                ' to 10, get 2.
                Call DspGridSet.Org_Grd_Mei(objNM, 1, 0, 1, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 2, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 3, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 4, 0, 1, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 5, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 6, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 7, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 8, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 9, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 10, 0, 2, 25)

                'データグリッドビュー行の背景色
                objNM.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke '獲得した色に設定する
                ' Rows alternate WhiteSmoke and White.
                objNM.AlternatingRowsDefaultCellStyle.BackColor = Color.White

                ' Success value for layout 9.
                Gaido_Set = True
            Catch ex As Exception
                ' Layout 9 failures return "False"; any columns already hidden stay hidden.
                Gaido_Set = False
            End Try

        ElseIf Gaido_No = 10 Then                        '賃貸契約検索番兵

            'データグリッドビュー用の列項目名称を現在のレコードセットより設定
            Try

                ' Layout 10 has eight columns, indexes 0 to 7, with 6 and 7 hidden. The visible
                ' fifth arguments total 980 (250 + 100 + 80 + 150 + 150 + 250).
                Call DspGridSet.Org_Grd_Hed(objNM, 0, "物件", 35, 250, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 1, "貸付区分", 35, 100, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 2, "契約№", 35, 80, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 3, "契約者", 35, 150, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 4, "使用者", 35, 150, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 5, "契　　約　　期　　間", 35, 250, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 6, "賃貸契約№", 35, 100, "TEXT", "", "000")
                Call DspGridSet.Org_Grd_Hed(objNM, 7, "更新回数", 35, 80, "TEXT", "", "000")

                ' Here the alignment lines come before the Visible changes, the reverse of layouts
                ' 7 to 9. The order makes no difference because the two groups touch different
                ' columns and properties.
                objNM.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                objNM.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' Name lookups again; a name with no matching column ends the branch with "False".
                objNM.Columns("賃貸契約№").Visible = False
                objNM.Columns("更新回数").Visible = False

                '標準色
                Call DspGridSet.Org_Grd_Hed_IroFont(objNM, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

                '列ヘッダーソート不可
                objNM.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                ' All eight indexes, hidden ones included, are made non-sortable.
                objNM.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
                objNM.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable

                '行削除不可
                objNM.AllowUserToDeleteRows = False

                '列の幅を設定
                Call DspGridSet.Org_Grd_Mei(objNM, 0, 0, 2, 25)
                ' Columns 0, 1, 3 and 4 get 2, columns 2 and 5 get 1, and the hidden columns 6 and
                ' 7 get 0.
                Call DspGridSet.Org_Grd_Mei(objNM, 1, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 2, 0, 1, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 3, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 4, 0, 2, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 5, 0, 1, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 6, 0, 0, 25)
                Call DspGridSet.Org_Grd_Mei(objNM, 7, 0, 0, 25)
                'データグリッドビュー行の背景色
                objNM.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke '獲得した色に設定する
                ' Same striping as every other layout.
                objNM.AlternatingRowsDefaultCellStyle.BackColor = Color.White

                ' Success value for layout 10.
                Gaido_Set = True
            Catch ex As Exception
                ' Layout 10 failures return "False".
                Gaido_Set = False
            End Try
        Else
            ' Any Gaido_No other than 1 to 10, including 0 or a negative number, leaves the grid
            ' untouched and returns "False".
            Gaido_Set = False
        End If

        ' Every path above assigns Gaido_Set, so the function always returns "True" or "False",
        ' never Nothing.
        Return Gaido_Set

    End Function
#End Region


End Class
