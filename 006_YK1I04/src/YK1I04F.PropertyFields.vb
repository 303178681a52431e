' Picks one cancelled rental contract for this screen, either by typing a guide row number,
' property code, lending kind or contract number, or by pressing F9 to fill DataGridViewEX2 with a
' guide list. Load reads the database and era settings from the ini file and quits the application
' when any is missing or zero; it then fills guide 9 with every contract that has a cancellation
' date and is either unsettled or settled on or after Ohnar_r(8). Each Enter handler hands its box
' to the shared clsNum with digit-only settings and clears the box. The Leave and F9 handlers
' query the database or read a grid row; when a single contract results, they store
' Tintai_Keiyaku_No and Kosin_Kaisu, call TinKeyHed_tbl_read and then Keiyaku_tbl_read or
' BukenHed_tbl_read, and move focus to Text_YY. Grd_Dsp_No records which guide the grid holds (9,
' 3 or 7, or empty after a failure), and the Key_Dwn_Sw, Key_Up_Sw and Key_F9_Sw flags let Leave
' handlers skip their work.
Partial Public Class YK1I04F
    Inherits System.Windows.Forms.Form

    '
    '追加 2011/05/30
    '年月開始（基本情報から）
    '
    '賃貸契約№
    '更新回数

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Each required ini value is checked as soon as it is read, so a missing setting stops the
    ''' form before any database access.
    ''' </summary>
    Private Sub YK1I04F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'キープレビュー属性をTrueにする
        Me.KeyPreview = True

        'iniファイルからのデータ取り込み

        'DB情報
        DB_KBN = Iniset.ComminiRard("DB_CAT")           '0.SQL-SERVER 1.MS-ACCESS
        ' Application.Exit does not return at once, so Exit Sub is needed to stop the rest of Load
        ' from running against an empty DB_KBN.
        If DB_KBN = "" Then Application.Exit() : Exit Sub
        '
        DB_SET = Iniset.ComminiRard("DB_SET")           'DBにアクセスするための情報
        If DB_SET = "" Then Application.Exit() : Exit Sub
        '
        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then Application.Exit() : Exit Sub
        '
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        ' Val gives 0 for an empty or non-numeric setting, so a missing start year ends the
        ' program here.
        If Wareki_Sta_yy = 0 Then Application.Exit() : Exit Sub
        '西暦で入力された場合、和暦を求める
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")
        '
        '
        dsp_init(0)
        '
        'キャプションにIDと名称を表示
        Me.Text = PG_ID & "[" & PG_NAME & "] "
        '
        Dim wk_sql As String = ""

        'マスタガイド用フィールド名称取り込み
        GaidoSet.Gaido_Set(DataGridViewEX2, 9)

        '抽出条件指定..解約日<>00000000 AND 精算日=00000000
        wk_sql = "SELECT 賃貸契約ヘッダー情報.解約日, 物件ヘッダー情報.物件名, 物件ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№, 契約者情報.氏名,"
        ' Dates are stored as eight-character text, with '00000000' meaning not set; the two OR
        ' branches keep cancelled contracts that are either unsettled or settled on or after
        ' Ohnar_r(8).
        wk_sql &= " 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約者№, "
        wk_sql &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 物件ヘッダー情報.物件区分 "
        wk_sql &= " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№)"
        wk_sql &= " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND"
        wk_sql &= " (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"
        wk_sql &= " WHERE ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
        '月変更を可能にする
        wk_sql &= " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')"
        ' Ascending 精算日 puts unsettled contracts ('00000000') first, and among them the most
        ' recent cancellation comes first.
        wk_sql &= " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC,賃貸契約ヘッダー情報.物件コード,"
        wk_sql &= " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"


        ' A number is stored here, and Text_GyoNo_Leave compares Grd_Dsp_No with "9" to accept row
        ' numbers only against this guide.
        If GaidoSet.Tbl_Sel_Set_9(DataGridViewEX2, DB_KBN, DB_SET, wk_sql) = True Then
            Grd_Dsp_No = 9
        Else
            Grd_Dsp_No = ""
        End If


    End Sub
#End Region


    ''' <summary>
    ''' Row-number entry is limited to four unsigned digits, and the box is cleared on every entry,
    ''' so a stale number is never reused.
    ''' </summary>
    Private Sub Text_GyoNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_GyoNo.Enter
        '半角数値のみ、

        'clsNum変数に対応する
        With clsNum
            .SetText(Text_GyoNo)


            '符号付き以外（正の整数のみ）
            .Comma = False           '三位区切りを表示しない
            .MaxLen = 4         'フィールドの長さ（４桁）
            .UseDec = False          '小数点使わない
            .ZeroStart = True       '左に０を表示する
            .UseSetFocus = True             '入力数値が0の場合にテキストクリアする
            .Mainasu = False                '符号なし
        End With


        Text_GyoNo.Text = ""

        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"

    End Sub

    ''' <summary>
    ''' F9 reloads guide 9 with the same query as Load, so the list reflects any contracts changed
    ''' since the form opened.
    ''' </summary>
    Private Sub Text_GyoNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_GyoNo.KeyDown
        Dim wk_sql As String = ""

        If e.KeyCode = Keys.F9 Then
            'マスタガイド用フィールド名称取り込み
            GaidoSet.Gaido_Set(DataGridViewEX2, 9)

            '抽出条件指定..解約日<>00000000 AND 精算日=00000000
            wk_sql = "SELECT 賃貸契約ヘッダー情報.解約日, 物件ヘッダー情報.物件名, 物件ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№, 契約者情報.氏名,"
            wk_sql &= " 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約者№, "
            wk_sql &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 物件ヘッダー情報.物件区分 "
            wk_sql &= " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№)"
            wk_sql &= " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND"
            wk_sql &= " (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"
            wk_sql &= " WHERE ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
            '月変更可能にする
            wk_sql &= " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')"
            wk_sql &= " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC,賃貸契約ヘッダー情報.物件コード,"
            wk_sql &= " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"

            If GaidoSet.Tbl_Sel_Set_9(DataGridViewEX2, DB_KBN, DB_SET, wk_sql) = True Then
                ' With exactly one candidate, the grid step is skipped and that contract is loaded
                ' directly.
                If DataGridViewEX2.RowCount = 1 Then
                    '賃貸契約№
                    Tintai_Keiyaku_No = DataGridViewEX2.Rows(0).Cells(9).Value
                    '更新回数
                    Kosin_Kaisu = DataGridViewEX2.Rows(0).Cells(10).Value
                    '賃貸契約№、更新回数が一致する賃貸契約ヘッダー情報およびKEYボタン処理
                    TinKeyHed_tbl_read()
                    '賃貸契約№、更新回数が一致する契約者情報までを全て表示するKEYボタン処理
                    Keiyaku_tbl_read()
                    Text_YY.Focus()
                    ' Leaving here keeps Grd_Dsp_No at its previous value and keeps focus on
                    ' Text_YY rather than the grid.
                    Exit Sub
                End If
                Grd_Dsp_No = 9
                DataGridViewEX2.Focus()
            Else
                Grd_Dsp_No = ""
                Text_GyoNo.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns a typed row number into a loaded contract, using the rows already shown for guide 9.
    ''' </summary>
    Private Sub Text_GyoNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_GyoNo.Leave
        Dim Grid_Ido As Long = 0

        'テキストボックスもしくはガイドがShift-Tab、Upキーのとき抜ける
        If Key_Dwn_Sw = "ON" Then Exit Sub

        ' An empty box is allowed and simply lets focus move on.
        If Text_GyoNo.Text = "" Then
            Exit Sub
        End If
        ' A zero row number such as "0000" is rejected: the box is cleared and focus returns for
        ' re-entry.
        If Val(Text_GyoNo.Text) = 0 Then
            Text_GyoNo.Text = ""
            Text_GyoNo.Focus()
            Exit Sub
        End If
        '明細部分の行に数字を入力した時
        If DataGridViewEX2.RowCount > 0 And Grd_Dsp_No = "9" Then
            ' Row numbers count from 1; for example, entering 3 with 5 rows shown selects row
            ' index 2, while 6 is rejected.
            If Val(Text_GyoNo.Text) <= DataGridViewEX2.RowCount Then
                '入力した数字までグリッド移動
                Grid_Ido = CLng(Text_GyoNo.Text) - 1
                '契約者№
                Text_KeiYakuNo.Text = DataGridViewEX2.Rows(Grid_Ido).Cells(4).Value
                '賃貸契約№
                Tintai_Keiyaku_No = DataGridViewEX2.Rows(Grid_Ido).Cells(9).Value
                '更新回数
                Kosin_Kaisu = DataGridViewEX2.Rows(Grid_Ido).Cells(10).Value
                '賃貸契約№、更新回数が一致する賃貸契約ヘッダー情報およびKEYボタン処理
                TinKeyHed_tbl_read()
                '賃貸契約№、更新回数が一致する契約者情報までを全て表示するKEYボタン処理
                Keiyaku_tbl_read()
                Text_YY.Focus()
            Else
                Text_GyoNo.Text = ""
                Text_GyoNo.Focus()
            End If
        Else
            Text_GyoNo.Text = ""
            Text_GyoNo.Focus()


        End If
    End Sub

    ''' <summary>
    ''' Property code entry allows six unsigned digits; entering the box also clears the property
    ''' name shown beside it.
    ''' </summary>
    Private Sub Text_BukenCD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukenCD.Enter
        ' Mono still raises this Enter after 行№'s Leave has loaded a contract and moved the focus on
        ' (Windows does not).
        If Me.ActiveControl IsNot Text_BukenCD Then Exit Sub
        '半角数値のみ、３位数区切りなし、符号なし

        'clsNum変数に対応する
        With clsNum
            .SetText(Text_BukenCD)


            '符号付き以外（正の整数のみ）
            .Comma = False           '三位区切りを表示しない
            .MaxLen = 6             'フィールドの長さ（６桁）
            .UseDec = False          '小数点使わない
            .ZeroStart = True       '左に０を表示する
            .UseSetFocus = True             '入力数値が0の場合にテキストクリアする
            .Mainasu = False                '符号なし
        End With

        Text_BukenCD.Text = ""
        Labe_BukenNM.Text = ""
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"

    End Sub

    Private Sub Text_BukenCD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukenCD.KeyDown
        Dim wk_sql As String = ""
        If e.KeyCode = Keys.F9 Then
            'マスタガイド用フィールド名称取り込み
            GaidoSet.Gaido_Set(DataGridViewEX2, 3)

            ' Guide 3 lists every property not marked deleted (物件削除日 still '00000000'), ordered by
            ' code and then lending kind.
            wk_sql = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            wk_sql &= " ORDER BY 物件コード,貸付区分"

            If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX2, DB_KBN, DB_SET, wk_sql) = True Then
                Grd_Dsp_No = 3
                DataGridViewEX2.Focus()
            Else
                Grd_Dsp_No = ""
                Text_BukenCD.Focus()
            End If


        End If
    End Sub

    ''' <summary>
    ''' Searches the contracts for the typed property code and loads the contract straight away when
    ''' only one matches.
    ''' </summary>
    Private Sub Text_BukenCD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukenCD.Leave

        'テキストボックスもしくはガイドがShift-Tab、Upキーのとき抜ける
        If Key_Dwn_Sw = "ON" Then Exit Sub

        'テキストボックスもしくはガイドがShift-Tab、Upキーのとき抜ける
        If Key_Up_Sw = "ON" Then Exit Sub

        ' While the F9 guide is being opened, leaving the box must not run the search below.
        If Key_F9_Sw = "ON" Then Exit Sub


        ' With no property code, the dependent lending kind and name labels are cleared and entry
        ' continues at the contract number.
        If Text_BukenCD.Text = "" Then
            '物件コードが無い場合、貸付区分、賃貸契約№を空白にする
            Text_KashiKbn.Text = ""
            Labe_KasiKbnNm.Text = ""
            Labe_BukenNM.Text = ""
            Text_KeiYakuNo.Focus()
            Exit Sub
        End If

        Dim wk_sql As String = ""

        'マスタガイド用フィールド名称取り込み
        GaidoSet.Gaido_Set(DataGridViewEX2, 7)

        wk_sql = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
        wk_sql &= " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
        wk_sql &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
        wk_sql &= " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
        wk_sql &= " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
        '月変更可能にする
        wk_sql &= " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND"

        ' The code is inserted as a bare number through Val, so text that is not digits becomes 0
        ' and matches no code.
        wk_sql &= " 賃貸契約ヘッダー情報.物件コード =" & Val(Text_BukenCD.Text) & " "
        wk_sql &= " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
        wk_sql &= " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"

        If GaidoSet.Tbl_Sel_Set_7(DataGridViewEX2, DB_KBN, DB_SET, wk_sql) = True Then
            ' Grd_Dsp_No is set before the row count is checked, so guide 7 is recorded even when
            ' several rows are shown and focus is left to move normally.
            Grd_Dsp_No = 7
            If DataGridViewEX2.RowCount = 1 Then
                '賃貸契約№
                Tintai_Keiyaku_No = DataGridViewEX2.Rows(0).Cells(5).Value
                '更新回数
                Kosin_Kaisu = DataGridViewEX2.Rows(0).Cells(6).Value
                '賃貸契約№、更新回数が一致する賃貸契約ヘッダー情報およびKEYボタン処理
                TinKeyHed_tbl_read()
                '基本情報
                BukenHed_tbl_read()

                Text_YY.Focus()
                Exit Sub
            End If

        Else
            ' An empty result shows message SYS997, forgets the guide and sends the user back to
            ' retype the property code.
            OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
            Grd_Dsp_No = ""
            Text_BukenCD.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Lending kind is a single unsigned digit, and the memo line lists the accepted values.
    ''' </summary>
    Private Sub Text_KashiKbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KashiKbn.Enter
        '半角数値のみ　１桁　３位数区切りなし
        'clsNum変数に対応する

        With clsNum
            .SetText(Text_KashiKbn)

            .Comma = False '三位区切りをしない
            .MaxLen = 1      '文字列が１桁
            .UseDec = False  '小数点を使わない
            .ZeroStart = True '左に０を表示する
            .UseSetFocus = True             '入力数値が0の場合にテキストクリアする
            .Mainasu = False                '符号なし
        End With
        '符号付き以外（正の整数のみ）
        Text_KashiKbn.Text = ""
        Labe_KasiKbnNm.Text = ""

        Labe_Memo.Text = "１：部屋　２：駐車場                                                       Ｅｓｃ：終了"

    End Sub

    Private Sub Text_KashiKbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KashiKbn.Leave
        'テキストボックスもしくはガイドがShift-Tab、Upキーのとき抜ける
        If Key_Dwn_Sw = "ON" Then Exit Sub

        'テキストボックスもしくはガイドがShift-Tab、Upキーのとき抜ける
        If Key_Up_Sw = "ON" Then Exit Sub
        ' A non-zero kind without a property code sends focus back to the code, because the search
        ' below needs both.
        If Text_KashiKbn.Text <> "" And Text_KashiKbn.Text <> "0" Then
            If Text_BukenCD.Text = "" Then
                Text_BukenCD.Focus()
                Exit Sub
            End If
        End If
        Dim wk_sql As String = ""

        'マスタガイド用フィールド名称取り込み
        GaidoSet.Gaido_Set(DataGridViewEX2, 7)

        wk_sql = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
        wk_sql &= " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
        wk_sql &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
        wk_sql &= " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
        wk_sql &= " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
        '月変更可能にする
        wk_sql &= " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "
        wk_sql &= " 賃貸契約ヘッダー情報.物件コード =" & Val(Text_BukenCD.Text) & " AND "
        ' An empty kind passes through Val as 0, so the filter becomes 貸付区分 = 0 rather than being
        ' dropped.
        wk_sql &= " 賃貸契約ヘッダー情報.貸付区分 =" & Val(Text_KashiKbn.Text) & " "
        wk_sql &= " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
        wk_sql &= " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"

        If GaidoSet.Tbl_Sel_Set_7(DataGridViewEX2, DB_KBN, DB_SET, wk_sql) = True Then
            ' With one match the contract is loaded; with several, only the basic information is
            ' read and the rows stay in the grid without setting Grd_Dsp_No.
            If DataGridViewEX2.RowCount = 1 Then

                '賃貸契約№
                Tintai_Keiyaku_No = DataGridViewEX2.Rows(0).Cells(5).Value
                '更新回数
                Kosin_Kaisu = DataGridViewEX2.Rows(0).Cells(6).Value
                '賃貸契約№、更新回数が一致する賃貸契約ヘッダー情報およびKEYボタン処理
                TinKeyHed_tbl_read()
                '基本情報
                BukenHed_tbl_read()
                Text_YY.Focus()
                Exit Sub
            Else
                '基本情報
                BukenHed_tbl_read()
            End If

        Else
            ' No match shows SYS997 and returns focus to the property code, not the kind, so both
            ' keys can be corrected.
            OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
            Grd_Dsp_No = ""
            Text_BukenCD.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Contract number entry allows six unsigned digits and starts empty each time.
    ''' </summary>
    Private Sub Text_KeiYakuNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuNo.Enter
        '半角数値のみ
        'clsNum変数に対応する
        With clsNum
            .SetText(Text_KeiYakuNo)

            '符号付き以外（正の整数のみ）
            .Comma = False           '三位区切りを表示しない
            .MaxLen = 6              'フィールドの長さ（６桁）
            .UseDec = False          '小数点使わない
            .ZeroStart = True       '左に０を表示する
            .UseSetFocus = True             '入力数値が0の場合にテキストクリアする
            .Mainasu = False                '符号なし
        End With

        Text_KeiYakuNo.Text = ""

        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"

    End Sub

    ''' <summary>
    ''' F9 searches by property code plus whichever of lending kind and contract number are filled
    ''' in.
    ''' </summary>
    Private Sub Text_KeiYakuNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KeiYakuNo.KeyDown
        Dim wk_sql As String = ""

        If e.KeyCode = Keys.F9 Then

            ' Without a property code there is nothing to search by, so F9 does nothing.
            If Text_BukenCD.Text = "" Then
                Exit Sub
            End If

            'マスタガイド用フィールド名称取り込み
            GaidoSet.Gaido_Set(DataGridViewEX2, 7)
            '[契約№]より前にカーソルがある場合にカレントデータ行([契約№]部分)を取得、更新回数を求める。
            If Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text = "" Then
                wk_sql = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                wk_sql &= " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                wk_sql &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                wk_sql &= " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                wk_sql &= " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                '月変更可能にする
                wk_sql &= " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "
                wk_sql &= " 賃貸契約ヘッダー情報.物件コード =" & Val(Text_BukenCD.Text) & " AND "
                wk_sql &= " 賃貸契約ヘッダー情報.貸付区分 = " & Val(Text_KashiKbn.Text) & " "
                wk_sql &= " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                wk_sql &= " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
            End If

            If Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text <> "" Then
                wk_sql = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                wk_sql &= " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                wk_sql &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                wk_sql &= " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                wk_sql &= " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                '月変更可能にする
                wk_sql &= " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "
                wk_sql &= " 賃貸契約ヘッダー情報.物件コード =" & Val(Text_BukenCD.Text) & " AND "
                wk_sql &= " 賃貸契約ヘッダー情報.貸付区分 = " & Val(Text_KashiKbn.Text) & " AND "
                wk_sql &= " 賃貸契約ヘッダー情報.契約№ = " & Val(Text_KeiYakuNo.Text) & " "
                wk_sql &= " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                wk_sql &= " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
            End If

            ' With a contract number but no kind, the search spans all lending kinds for that
            ' property.
            If Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text <> "" Then
                wk_sql = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                wk_sql &= " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                wk_sql &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                wk_sql &= " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                wk_sql &= " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "

                '月変更可能にする
                wk_sql &= " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "
                wk_sql &= " 賃貸契約ヘッダー情報.物件コード =" & Val(Text_BukenCD.Text) & " AND "
                wk_sql &= " 賃貸契約ヘッダー情報.契約№ = " & Val(Text_KeiYakuNo.Text) & " "
                wk_sql &= " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                wk_sql &= " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
            End If

            ' With neither filled, every listed contract for the property is returned.
            If Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text = "" Then
                wk_sql = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                wk_sql &= " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                wk_sql &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                wk_sql &= " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                wk_sql &= " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "

                '月変更可能にする
                wk_sql &= " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "
                wk_sql &= " 賃貸契約ヘッダー情報.物件コード =" & Val(Text_BukenCD.Text) & " "
                wk_sql &= " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                wk_sql &= " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
            End If


            If GaidoSet.Tbl_Sel_Set_7(DataGridViewEX2, DB_KBN, DB_SET, wk_sql) = True Then
                ' A single match loads immediately; otherwise guide 7 is recorded and focus goes
                ' to the grid to choose a row.
                If DataGridViewEX2.RowCount = 1 Then
                    '賃貸契約№
                    Tintai_Keiyaku_No = DataGridViewEX2.Rows(0).Cells(5).Value
                    '更新回数
                    Kosin_Kaisu = DataGridViewEX2.Rows(0).Cells(6).Value
                    '賃貸契約№、更新回数が一致する賃貸契約ヘッダー情報およびKEYボタン処理
                    TinKeyHed_tbl_read()
                    '基本情報
                    BukenHed_tbl_read()
                    Text_YY.Focus()
                Else
                    Grd_Dsp_No = 7
                    DataGridViewEX2.Focus()
                End If

            Else
                ' No match shows SYS997 and keeps focus on the contract number for another try.
                OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
                Grd_Dsp_No = ""
                Text_KeiYakuNo.Focus()
            End If

        End If
    End Sub

End Class
