' Drives a settlement-date entry screen by filling its key fields from a lookup grid, loading the
' matching master records, and committing the entry from a one-character confirm field. MstRead
' reads each master record into a string array whose last element is "EOF" or "ERR" when nothing
' usable came back. Grd_Dsp_No records which lookup grid is shown, and read_T_Hed holds the last
' tenancy header read, which the confirm step compares against. Kei_Seiyy converts between the
' two-digit year typed on screen and the four-digit year stored. After a confirm, dsp_init resets
' the screen and lookup grid 9 is reloaded.
Option Explicit On

Imports System.Data.OleDb
Imports GaidoDsp
Imports GarneNo

Partial Public Class YK1I04F
    Inherits System.Windows.Forms.Form


    '
    '*******************************************************************************************
    '*******************************************************************************************
    '   Partialではないソース　　　Partialではないソース　　　Partialではないソース
    '*******************************************************************************************
    '*******************************************************************************************
    '
#Region "YK1I04F"

#Region "クラス定義"
#End Region
#Region "変数定義"

#End Region

    ''' <summary>
    ''' Handles keys in the shared lookup grid. F9 copies the current row into the entry fields and
    ''' loads the related records, and Enter or Tab only returns focus to the field for the grid now
    ''' shown. The cells read differ for each grid layout (2, 3, 7, 8, 9).
    ''' </summary>
    Private Sub DataGridViewEX2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX2.KeyDown

        Dim Grd_Row As Long
        ' An empty Grd_Dsp_No means no lookup grid is loaded, so every key is ignored.
        If Grd_Dsp_No = "" Then
            Exit Sub
        End If

        ' The row under the current cell is taken as the selection. Nothing checks whether the
        ' grid has any rows first.
        If e.KeyCode = Keys.F9 Then
            Dim currentRowNo As Long = Me.DataGridViewEX2.CurrentCell.RowIndex
            Grd_Row = currentRowNo
            '2行グリッド
            If Grd_Dsp_No = 2 Then
                Me.Text_KeiYakuShyaNo.Text = Me.DataGridViewEX2.Rows(Grd_Row).Cells(0).Value
                Call Keiyaku_tbl_read()
                Me.Text_KeiYakuShyaNo.Focus()
            End If
            '3行グリッド
            If Grd_Dsp_No = 3 Then
                Me.Text_BukenCD.Text = Me.DataGridViewEX2.Rows(Grd_Row).Cells(0).Value
                Me.Labe_BukenNM.Text = Me.DataGridViewEX2.Rows(Grd_Row).Cells(3).Value
                Me.Text_KashiKbn.Text = Mid(Me.DataGridViewEX2.Rows(Grd_Row).Cells(2).Value, 1, 1)
                Me.Labe_KasiKbnNm.Text = Mid(Me.DataGridViewEX2.Rows(Grd_Row).Cells(2).Value, 3, 6)
                Call BukenHed_tbl_read()
                Me.Text_KeiYakuNo.Focus()
            End If
            '7行グリッド
            If Grd_Dsp_No = 7 Then
                Me.Text_KeiYakuNo.Text = Me.DataGridViewEX2.Rows(Grd_Row).Cells(0).Value
                Tintai_Keiyaku_No = Me.DataGridViewEX2.Rows(Grd_Row).Cells(5).Value
                Kosin_Kaisu = Me.DataGridViewEX2.Rows(Grd_Row).Cells(6).Value
                ' TinKeyHed_tbl_read must run first, because it fills Text_BukenCD and
                ' Text_KashiKbn from the header that BukenHed_tbl_read then queries by.
                ' Tintai_Keiyaku_No and Kosin_Kaisu must be set before it is called.
                Call TinKeyHed_tbl_read()
                Call BukenHed_tbl_read()
                Me.Text_YY.Focus()
            End If
            '8行グリッド
            If Grd_Dsp_No = 8 Then
                Me.Text_KeiYakuNo.Text = Me.DataGridViewEX2.Rows(Grd_Row).Cells(2).Value
                Tintai_Keiyaku_No = Me.DataGridViewEX2.Rows(Grd_Row).Cells(5).Value
                Kosin_Kaisu = Me.DataGridViewEX2.Rows(Grd_Row).Cells(6).Value
                Call TinKeyHed_tbl_read()
                Call BukenHed_tbl_read()
                Me.Text_YY.Focus()
            End If
            '9行グリッド
            If Grd_Dsp_No = 9 Then
                Me.Text_GyoNo.Text = Me.DataGridViewEX2.Rows(Grd_Row).Cells(0).Value
                Me.Text_KeiYakuNo.Text = Me.DataGridViewEX2.Rows(Grd_Row).Cells(4).Value
                Tintai_Keiyaku_No = Me.DataGridViewEX2.Rows(Grd_Row).Cells(9).Value
                Kosin_Kaisu = Me.DataGridViewEX2.Rows(Grd_Row).Cells(10).Value
                Call TinKeyHed_tbl_read()
                Call BukenHed_tbl_read()
                ' TinKeyHed_tbl_read already reads the contractor on success. This extra call
                ' reads again from whatever Text_KeiYakuShyaNo holds at that point.
                Call Keiyaku_tbl_read()
                Me.Text_YY.Focus()
            End If

        End If

        ' Grid 8 sends focus to the contractor number field even though its F9 path fills the
        ' contract number.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            '2行グリッド
            If Grd_Dsp_No = 2 Then
                Me.Text_KeiYakuShyaNo.Focus()
            End If
            '3行グリッド
            If Grd_Dsp_No = 3 Then
                Me.Text_BukenCD.Focus()
            End If
            '7行グリッド
            If Grd_Dsp_No = 7 Then
                Me.Text_KeiYakuNo.Focus()
            End If
            '8行グリッド
            If Grd_Dsp_No = 8 Then
                Me.Text_KeiYakuShyaNo.Focus()
            End If
            '9行グリッド
            If Grd_Dsp_No = 9 Then
                Me.Text_GyoNo.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets up clsNum so the confirm field takes one unsigned whole digit, and clears it on every
    ''' entry so an old confirm is never reused.
    ''' </summary>
    Private Sub Text_kaku_Enter(sender As Object, e As System.EventArgs) Handles Text_kaku.Enter
        With clsNum
            .SetText(Me.Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        ' The status line says "1 + Enter" outputs and "Esc" ends. Space(55) pads the gap between
        ' the two hints.
        Me.Labe_Memo.Text = "１＋Ｅｎｔｅｒ：出力" + Space(55) + "Ｅｓｃ：終了"

        Me.Text_kaku.Text = ""

    End Sub

    ''' <summary>
    ''' Commits the entry when the confirm field is left holding "1". The action depends on Upd_Mod:
    ''' "1" inserts, "2" updates, and "3" deletes, with an insert or update after the delete when
    ''' the detail total is non-zero. The screen is then reset and lookup grid 9 is reloaded.
    ''' </summary>
    Private Sub Text_kaku_Leave(sender As Object, e As System.EventArgs) Handles Text_kaku.Leave

        Dim buff As String
        Dim i As Integer
        Dim j As Integer
        Dim suuryou_zan As Double
        Dim suuryou_szan As Double
        Dim Dsp_i As Integer
        Dim Row_end As Integer

        ' Key_Up_Sw and Key_Dwn_Sw are set by code outside this file. When either is "ON", leaving
        ' the field only moves focus and commits nothing.
        If Key_Up_Sw = "ON" Then
            If Me.DataGridViewEXA1.RowCount > 0 Then
                Me.DataGridViewEXA1.CurrentCell = Me.DataGridViewEXA1.Rows(0).Cells(1)
            End If
            Exit Sub
        End If

        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If

        suuryou_zan = 0
        suuryou_szan = 0
        i = 0
        j = 0
        Row_end = 0

        ' UP_YMD and UP_TIME are zero-padded timestamp strings. A time of 9:05:07 on 3 April gives
        ' UP_TIME "090507" and the month part "04".
        UP_YMD = Format(UP_YMD_TIME.Year, "0000") + Format(UP_YMD_TIME.Month, "00") + Format(UP_YMD_TIME.Day, "00")
        UP_TIME = Format(UP_YMD_TIME.Hour, "00") + Format(UP_YMD_TIME.Minute, "00") + Format(UP_YMD_TIME.Second, "00")

        ' Only "1" proceeds. Any other non-empty value keeps focus here, and an empty value leaves
        ' without doing anything.
        If Me.Text_kaku.Text <> "1" And Me.Text_kaku.Text <> "" Then
            Me.Text_kaku.Focus()
            Exit Sub
        End If

        If Me.Text_kaku.Text = "" Then
            Exit Sub
        End If

        '-- 01項目 画面項目チェック
        If EntChk_Proc() = False Then Exit Sub

        '契約№、賃貸契約№、契約者№が変わっていること。
        If Me.Text_KeiYakuNo.Text = Format(CInt(read_T_Hed(6)), "000000") And _
            Me.Text_KeiYakuShyaNo.Text = Format(CInt(read_T_Hed(2)), "000000") And _
            Me.Text_BukenCD.Text = Format(CInt(read_T_Hed(3)), "000000") And _
            Me.Text_KashiKbn.Text = read_T_Hed(5) Then
        Else
            ' Reached when any of contract number, contractor number, property code or lending
            ' class differs from the header held in read_T_Hed. The header indexes compared are 6,
            ' 2, 3 and 5.
            Me.Text_kaku.Focus()
            Exit Sub
        End If


        ' The reverse of the conversion in TinKeyHed_tbl_read. With an offset of 2000 and YY "23",
        ' MM "4" and DD "1", buff is 2023 and Sei_YMD is "20230401".
        buff = CInt(Me.Text_YY.Text) + Kei_Seiyy
        Sei_YMD = Format(CInt(buff), "0000") + Format(CInt(Me.Text_MM.Text), "00") + Format(CInt(Me.Text_DD.Text), "00")
        '-- 03 精算日付ファイル 登録＆更新処理（INS,UPD）
        If Upd_Mod = "1" Then
            ' A False result only refocuses the confirm field. Execution still continues to
            ' dsp_init below, as it does for every file procedure in this method.
            If File_INS_UP_Proc() = False Then
                Me.Text_kaku.Focus()
            End If
        End If

        If Upd_Mod = "2" Then
            '-- 03.2 精算日付ファイル 更新処理　（UPD）
            If File_Add_UP_Proc() = False Then
                Me.Text_kaku.Focus()
            End If
        End If

        '
        If Upd_Mod = "3" Then
            ' The last row of the detail grid is read as the total row. Its amount in column 1
            ' decides between delete-only and delete-then-rewrite.
            Dsp_i = Me.DataGridViewEXA1.RowCount - 1
            If CDbl(Me.DataGridViewEXA1.Item(1, Dsp_i).Value) = 0 Then
                ' A date equal to Rec_Min_YMD calls File_ALL_DL_Proc. A date equal to Rec_Del_YMD
                ' calls File_Kob_DL_Proc without asking. Any other date asks first.
                If Sei_YMD = Rec_Min_YMD Then
                    If File_ALL_DL_Proc() = False Then
                        Me.Text_kaku.Focus()
                    End If
                Else
                    If Rec_Del_YMD = Sei_YMD Then
                        If File_Kob_DL_Proc() = False Then
                            Me.Text_kaku.Focus()
                        End If
                    Else
                        ' The message warns that settlement data after the entered date exists and
                        ' will be deleted too. Only a Yes answer goes ahead.
                        If OrgMsgBox.MsgBoxSetFunc("SYS998", "入力精算日以降にも精算データが存在します。" & vbCrLf & _
                                                              "これ以降のデータも削除されます！") = vbYes Then
                            '-- 04.1 精算ファイル 一括削除（入力精算日以降分）確認メッセージ表示

                            If File_Kob_DL_Proc() = False Then
                                Me.Text_kaku.Focus()
                            End If

                        Else
                            ' Answering No clears the confirm field and returns before dsp_init,
                            ' so the entry stays on screen.
                            Me.Text_kaku.Text = ""
                            Me.Text_kaku.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            Else
                '-- 03 精算日付ファイル 登録＆更新処理（INS,UPD）

                If Rec_Del_YMD = Sei_YMD Then
                    '-- 04.1 精算ファイル 一括削除（入力精算日以降分）確認メッセージ表示
                    If File_Kob_DL_Proc() = False Then
                        Me.Text_kaku.Focus()
                    End If

                    '-- 03 精算日付ファイル 登録＆更新処理（INS,UPD）
                    If Rec_Upd_YMD = "00000000" Then
                        '-- 03.1 精算日付ファイル 登録処理（INS）
                        If File_INS_UP_Proc() = False Then
                            ' After the delete, the branch on Rec_Upd_YMD decides whether the
                            ' record is written back by insert or by update.
                            Me.Text_kaku.Focus()
                        End If

                    Else
                        '-- 03.2 精算日付ファイル 更新処理　（UPD）
                        If File_Add_UP_Proc() = False Then
                            Me.Text_kaku.Focus()
                        End If
                    End If

                Else
                    ' Same confirm-then-delete step as the zero-total branch, but followed by the
                    ' insert or update.
                    If OrgMsgBox.MsgBoxSetFunc("SYS998", "入力精算日以降にも精算データが存在します。" & vbCrLf & _
                                                          "これ以降の精算データは削除されます！") = vbYes Then
                        '-- 04.1 精算ファイル 一括削除（入力精算日以降分）確認メッセージ表示

                        If File_Kob_DL_Proc() = False Then
                            Me.Text_kaku.Focus()
                        End If

                        '-- 03 精算日付ファイル 登録＆更新処理（INS,UPD）
                        If Rec_Upd_YMD = "00000000" Then
                            '-- 03.1 精算日付ファイル 登録処理（INS）
                            If File_INS_UP_Proc() = False Then
                                Me.Text_kaku.Focus()
                            End If

                        Else
                            '-- 03.2 精算日付ファイル 更新処理　（UPD）
                            If File_Add_UP_Proc() = False Then
                                Me.Text_kaku.Focus()
                            End If
                        End If

                    Else
                        Me.Text_kaku.Text = ""
                        Me.Text_kaku.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If


        ' Clears every field and reloads system control and owner data. A failure in either read
        ' ends the application.
        Call dsp_init()

        Dim SQL_Where As String
        SQL_Where = ""

        '-- 3行グリッド表示 --
        Call GaidoSet.Gaido_Set(Me.DataGridViewEX2, 9)

        ' Lists tenancy contracts that have a cancellation date and are either not yet settled or
        ' settled on or after the owner date. Rows are ordered by settlement date, then newest
        ' cancellation.
        SQL_Where = "SELECT 賃貸契約ヘッダー情報.解約日, 物件ヘッダー情報.物件名, 物件ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№, 契約者情報.氏名,"
        SQL_Where = SQL_Where & " 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約者№, "
        SQL_Where = SQL_Where & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 物件ヘッダー情報.物件区分 "
        SQL_Where = SQL_Where & " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№)"
        SQL_Where = SQL_Where & " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND"
        SQL_Where = SQL_Where & " (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"
        SQL_Where = SQL_Where & " WHERE ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
        ' Ohnar_r(8) comes from the owner record read by dsp_init just above and is placed into
        ' the SQL as text.
        SQL_Where = SQL_Where & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')"
        SQL_Where = SQL_Where & " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC,賃貸契約ヘッダー情報.物件コード,"
        SQL_Where = SQL_Where & " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"

        ' On success the KeyDown handler treats the grid as layout 9. There, cell 0 fills the row
        ' number field, and cells 4, 9 and 10 are read as 契約№, 賃貸契約№ and 更新回数, one place after
        ' their positions in this select list. On failure the grid keys are disabled.
        If GaidoSet.Tbl_Sel_Set_9(Me.DataGridViewEX2, DB_KBN, DB_SET, SQL_Where) Then
            Grd_Dsp_No = 9
        Else
            Grd_Dsp_No = ""
        End If
        Me.Text_GyoNo.Focus()
    End Sub

    ''' <summary>
    ''' Resets the screen to its empty state. The master reads here refresh Kei_Seiyy, the calendar
    ''' label and Ohnar_r, which later steps depend on.
    ''' </summary>
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)

        '-- 全項目クリア（共通項目初期化）
        Me.Text_GyoNo.Text = ""
        Me.Text_BukenCD.Text = ""
        Me.Text_KashiKbn.Text = ""
        Me.Text_KeiYakuNo.Text = ""
        Me.Text_KeiYakuShyaNo.Text = ""
        Me.Text_YY.Text = ""
        Me.Text_MM.Text = ""
        Me.Text_DD.Text = ""
        Me.Text_kaku.Text = ""
        Me.Labe_BukenNM.Text = ""
        Me.Labe_KasiKbnNm.Text = ""
        Me.Labe_KaiYMD.Text = ""
        Me.Labe_Yokin.Text = ""
        Me.Labe_RekiNM.Text = ""
        Me.Labe_Sasihiki.Text = ""
        ' This label is reset to its default caption rather than cleared.
        Me.Labe_Kou_azu.Text = "預　　　　　金"
        Me.Label_Tyousyu.Text = ""
        Me.Label_Siharai.Text = ""
        Me.Label_Goukei.Text = ""

        '-- システムコントロール情報 読込み
        Call SysCon_tbl_read()
        '-- オーナー基本情報 読込み
        Call Ohnar_tbl_read()
        '-- 明細グリッド表示初期定義
        Call init_Mei_Grid()
        '-- グリッドクリア行指定有りの場合
        If DataGridViewEX2.RowCount > 0 Then
            ' Emptying the lookup grid leaves Grd_Dsp_No unchanged. The caller sets it again when
            ' it reloads the grid.
            DataGridViewEX2.RowCount = 0
        End If

    End Sub

    '-- 明細グリッド 初期処理
    Private Sub init_Mei_Grid()

        ' Any exception from the setup calls is caught and dropped, so the form keeps whatever
        ' layout was applied before the failure.
        Try

            ' The detail grid has two columns: settlement item (index 0) and amount (index 1).
            ' Text_kaku_Leave reads the amount column of the last row.
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 0, "精　算　内　容", 35, 164, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 1, "金　　　額", 35, 166, "TEXT", "", "000")

            '' ヘッダー設定 '金額' 右詰め
            Dim columnDgv1 As DataGridView = DataGridViewEXA1
            columnDgv1.Columns.Item(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

            '-- ヘッダーカラー色
            Call DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEXA1, System.Drawing.Color.Azure, System.Drawing.Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

            'カラム毎のソート禁止
            Me.DataGridViewEXA1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridViewEXA1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

            '行削除を不可にする
            Me.DataGridViewEXA1.AllowUserToDeleteRows = False


            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 0, 0, 1, 25)   ' 変動欄：精算内容
            ' Mono keeps every cell of a read-only column read-only, even the ones set writable when the grid is
            ' filled (Windows does not): the column stays writable, CellBeginEdit refuses the totals row.
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 1, 1, 0, 25)   ' 変動欄：精算金額

            '行色
            Me.DataGridViewEXA1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            ' Rows alternate WhiteSmoke and White so adjacent lines are easy to tell apart.
            Me.DataGridViewEXA1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

        Catch ex As Exception

        End Try

    End Sub

    '-- オーナー基本情報 読込み
    Private Sub Ohnar_tbl_read()
        ' Loads the single owner record (ＫＥＹ = 1) into Ohnar_r. Its element 8 bounds the
        ' settlement dates listed in lookup grid 9.
        Dim SQL_Where As String
        Dim max_row As Integer


        ' 抽出条件 ####################################
        SQL_Where = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"

        Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SQL_Where, "オーナー基本情報", "オーナー基本情報は存在しません。")
        max_row = Ohnar_r.Length - 1

        '-- EOFは誤検索なのでプログラム終了---
        If Ohnar_r(max_row) = "EOF" Or Ohnar_r(max_row) = "ERR" Then
            ' Application.Exit returns to the caller, so Exit Sub is needed to stop this method
            ' from going on.
            Application.Exit()
            Exit Sub
        End If


    End Sub


    '-- システムコントロール情報 読込み
    Private Sub SysCon_tbl_read()
        ' Loads the single system control record. Element 17 becomes the calendar label, and
        ' element 18 becomes Kei_Seiyy, the year offset used in both date conversions.
        Dim SQL_Where As String
        Dim max_row As Integer


        ' 抽出条件 ####################################
        SQL_Where = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"

        SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SQL_Where, "システムコントロール情報", "システムコントロール情報は存在しません。")
        max_row = SysCon_r.Length - 1

        '-- EOFは誤検索なのでプログラム終了---
        If SysCon_r(max_row) = "EOF" Or SysCon_r(max_row) = "ERR" Then
            Application.Exit()
            Exit Sub
        Else
            Me.Labe_RekiNM.Text = SysCon_r(17)
            ' If this read fails the application exits, so Kei_Seiyy is set before any date
            ' conversion runs.
            Kei_Seiyy = SysCon_r(18)
        End If


    End Sub


    '-- 物件ヘッダー情報 検索（キー読込み）
    Private Sub BukenHed_tbl_read()
        Dim SQL_Where As String
        Dim max_row As Integer
        Dim read_r() As String

        '---- 物件ヘッダー情報  -----
        SQL_Where = ""
        ' The query is built only when a lending class has been entered. Val turns an empty
        ' property code into 0.
        If Me.Text_KashiKbn.Text <> "" Then

            SQL_Where = "SELECT * FROM 物件ヘッダー情報 WHERE 物件コード = " & Val(Me.Text_BukenCD.Text) & " AND "
            SQL_Where = SQL_Where & "貸付区分 = " & Val(Me.Text_KashiKbn.Text)
        End If

        read_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SQL_Where, "物件ヘッダー情報", "物件ヘッダー情報は存在しません。")
        max_row = read_r.Length - 1

        If read_r(max_row) <> "EOF" And read_r(max_row) <> "ERR" Then
            Me.Labe_BukenNM.Text = read_r(3)
            ' Elements 1 and 2 choose the class name. (1,1) is room, (1,2) is parking, 2 is
            ' parking and 3 is land. Any other combination leaves the label blank.
            If read_r(1) = 1 And read_r(2) = 1 Then
                Me.Labe_KasiKbnNm.Text = "部　屋"
            ElseIf read_r(1) = 1 And read_r(2) = 2 Then
                Me.Labe_KasiKbnNm.Text = "駐車場"
            ElseIf read_r(1) = 2 Then
                Me.Labe_KasiKbnNm.Text = "駐車場"
            ElseIf read_r(1) = 3 Then
                Me.Labe_KasiKbnNm.Text = "土　地"
            Else
                Me.Labe_KasiKbnNm.Text = ""
            End If

        Else
            ' When the lookup fails, the property name is cleared and focus returns to the lending
            ' class field for correction.
            Me.Labe_BukenNM.Text = ""
            Me.Text_KashiKbn.Focus()

        End If

    End Sub


    '-- 契約者情報 検索（キー読込み）
    Private Sub Keiyaku_tbl_read()
        ' Looks up the contractor by number. On success the field is rewritten in six-digit form
        ' and the name label is filled.
        Dim SQL_Where As String
        Dim max_row As Integer
        Dim read_r() As String

        '---- 契約者情報  -----
        SQL_Where = "SELECT * FROM 契約者情報 WHERE 契約者№ = " & Val(Me.Text_KeiYakuShyaNo.Text)


        read_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SQL_Where, "契約者情報", "契約者情報は存在しません。")
        max_row = read_r.Length - 1

        If read_r(max_row) <> "EOF" And read_r(max_row) <> "ERR" Then
            ' Normalises the number, so "42" becomes "000042". This matches the form the confirm
            ' check compares against.
            Me.Text_KeiYakuShyaNo.Text = Format(CInt(read_r(0)), "000000")
            Me.Labe_Name.Text = read_r(1)
        Else
            Me.Labe_Name.Text = ""
            Me.Text_KeiYakuShyaNo.Focus()
        End If

    End Sub

    '-- 賃貸契約ヘッダー情報、物件ヘッダー情報 検索（キー読込み）
    Private Sub TinKeyHed_tbl_read()
        ' Loads the tenancy header identified by Tintai_Keiyaku_No and Kosin_Kaisu, which must be
        ' set before the call. It fills the key fields, shows the cancellation date, splits the
        ' settlement date into the YY/MM/DD fields, and reads the contractor.
        Dim max_row As Integer
        Dim Swa_Year As String
        Dim Labe_HaraiYM As String
        Dim Labe_Room As String
        Dim Wareki_YMD As String
        Dim WhereBuff As String
        Dim Set_t_YM As String
        Dim Set_h_YMD As String
        Dim Set_t_YMD As String
        Dim Set_h_YMD_Flg As String
        Dim Set_t_YMD_Flg As String

        Swa_Year = ""
        Labe_Room = ""
        Labe_HaraiYM = ""
        WhereBuff = ""
        Set_t_YM = ""
        Set_h_YMD = ""
        Set_t_YMD = ""
        Set_h_YMD_Flg = ""
        Set_t_YMD_Flg = ""
        Wareki_YMD = ""

        '---- 賃貸契約ヘッダー情報 -----
        Dim SQL_Where As String
        SQL_Where = "SELECT * FROM 賃貸契約ヘッダー情報 "
        SQL_Where = SQL_Where & " WHERE 賃貸契約№ = " & Tintai_Keiyaku_No & " AND "
        SQL_Where = SQL_Where & " 更新回数 = " & Kosin_Kaisu

        ' Kept in read_T_Hed, not a local. Text_kaku_Leave later compares the screen fields with
        ' elements 2, 3, 5 and 6 of this array.
        read_T_Hed = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SQL_Where, "賃貸契約ヘッダー情報", "賃貸契約ヘッダー情報は存在しません。")
        max_row = read_T_Hed.Length - 1

        If read_T_Hed(max_row) <> "EOF" And read_T_Hed(max_row) <> "ERR" Then

            ' These fields are filled before BukenHed_tbl_read runs in the KeyDown handler, which
            ' queries by Text_BukenCD and Text_KashiKbn.
            Me.Text_BukenCD.Text = Format(CLng(read_T_Hed(3)), "000000")
            Me.Text_KashiKbn.Text = Format(CInt(read_T_Hed(5)), "0")
            Me.Text_KeiYakuNo.Text = Format(CInt(read_T_Hed(6)), "000000")
            Me.Text_KeiYakuShyaNo.Text = Format(CLng(read_T_Hed(2)), "000000")

            ' Val gives 0 for an all-zero or empty date, so such a cancellation date is shown as
            ' blank.
            If Val(read_T_Hed(13)) <> 0 Then
                Set_t_YM = Mid(read_T_Hed(13), 1, 4)
                ' Element 13 is read as yyyymmdd. With an offset of 2000, "20230415" is shown as
                ' Wareki_NM followed by "23年04月15日".
                WhereBuff = Wareki_NM + Format(CInt(Set_t_YM) - Kei_Seiyy, "00") + "年"
                WhereBuff = WhereBuff + Mid(read_T_Hed(13), 5, 2) + "月"
                WhereBuff = WhereBuff + Mid(read_T_Hed(13), 7, 2) + "日"
                Me.Labe_KaiYMD.Text = WhereBuff
            Else
                Me.Labe_KaiYMD.Text = ""
            End If

            If Val(read_T_Hed(14)) <> 0 Then
                Set_t_YM = Mid(read_T_Hed(14), 1, 4)
                ' Same conversion for the settlement date in element 14. With an offset of 2000,
                ' "20230415" gives YY "23", MM "04" and DD "15", which Text_kaku_Leave turns back
                ' into the same eight digits.
                Me.Text_YY.Text = Format(CInt(Set_t_YM) - Kei_Seiyy, "00")
                Me.Text_MM.Text = Mid(read_T_Hed(14), 5, 2)
                Me.Text_DD.Text = Mid(read_T_Hed(14), 7, 2)
            Else
                Me.Text_YY.Text = ""
                Me.Text_MM.Text = ""
                Me.Text_DD.Text = ""
            End If

            ' Runs only when the header was found, using the contractor number just written from
            ' element 2.
            Call Keiyaku_tbl_read()
        End If

    End Sub

#End Region


End Class
