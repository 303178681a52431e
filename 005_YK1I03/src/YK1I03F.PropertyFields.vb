' Handles keyboard navigation, start-up settings, the status-bar clock and the look-up chain from
' 物件コード through 貸付区分 to a rental contract. The form's KeyDown runs first for every key, because
' Load sets KeyPreview. It resets and then sets the shared switches Key_Up_Sw, Key_Dwn_Sw and
' Key_F9_Sw, and each Leave handler reads them to decide whether to query. The queries fill
' DataGridViewEX1 through GaidoSet, and Grd_Dsp_No records which list the grid holds. When exactly
' one contract row comes back, its values go into Tintai_Keiyaku_No and Kousin_Kaisu before
' TinKeyHed_tbl_read and BukenHed_tbl_read run and focus moves to Text_YY.
Imports System.Data.OleDb
Partial Public Class YK1I03F
    Inherits System.Windows.Forms.Form

    '************************************************************************************************
    '*　処理概要     : キー操作時の処理                                                              *
    '*　関 数 名     : KeyDown                                                                       *
    '*　引    数     : （INP)sender                                                                  *
    '*                : （INP)e As System.Windows.Forms.KeyEventArgs                                  *
    '*　戻 り 値     :                                                                               *
    '*　処理説明     :                                                                               *
    '*                :                                                                               *
    '************************************************************************************************
    Private Sub YK1I03F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' All three switches are cleared on every key press, so a Leave handler only ever sees the
        ' key that caused the current focus change; a focus change made by mouse finds them all
        ' empty and runs the look-up.
        Key_Up_Sw = ""                      ' ↑キー操作スイッチOFF
        Key_Dwn_Sw = ""                     ' ↓キー操作スイッチOFF
        Key_F9_Sw = ""                      ' F9キー操作スイッチOFF
        'エンターキーを押した時に次の項目に移動
        If e.KeyCode = Keys.Enter And Not (e.Control) Then
            ' Enter without Ctrl moves to the next control in tab order, or to the previous one
            ' with Shift; this runs even while the grid is active.
            Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
        End If
        ' Inside DataGridViewEX1 the arrow keys are left alone so they can move between grid rows.
        If Not Me.ActiveControl.Name = "DataGridViewEX1" Then
            ' Each comparison is evaluated first and the Boolean result is then compared with
            ' True, so this reads as "Right or Down pressed".
            If e.KeyCode = Keys.Right = True Or e.KeyCode = Keys.Down = True Then
                If Not (e.Control) Then
                    ' Set before SelectNextControl, because the move raises Leave on the current
                    ' control synchronously and that handler must already see the switch.
                    Key_Dwn_Sw = "ON"                         ' ↓キー操作スイッチON
                    Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
                End If
            End If
            If e.KeyCode = Keys.Left = True Or e.KeyCode = Keys.Up = True Then
                If Not (e.Control) Then
                    Key_Up_Sw = "ON"                          ' ↑キー操作スイッチON
                    ' The direction argument is e.Shift, so Left/Up normally moves backward and
                    ' Shift+Left/Up moves forward, the mirror of the branch above.
                    Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
                End If
            End If
        End If
        If e.KeyCode = Keys.Escape Then
            ' Escape ends the whole application from any control, including the grid.
            Application.Exit()
        End If

        If e.KeyCode = Keys.F9 Then   '削除データ非表示（表示データの中から選択）
            ' Only recorded here; the per-control KeyDown handlers do the F9 work, and the switch
            ' makes the Leave that follows skip its query.
            Key_F9_Sw = "ON"                          ' F9キー操作スイッチON
        End If

    End Sub
    '************************************************************************************************
    '*　処理概要     : キー操作時の処理                                                              *
    '*　関 数 名     : KeyPress                                                                      *
    '*　引    数     : （INP)sender                                                                  *
    '*　戻 り 値     :                                                                               *
    '*　処理説明     :                                                                               *
    '*                :                                                                               *
    '************************************************************************************************
    Private Sub YK1I03F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        '↑ここでキーを押した時の処理　↓でコントロールの処理
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            ' Marks the Enter character as handled, so the focused control does not act on it
            ' after KeyDown has already moved the focus.
            e.Handled = True
        End If
    End Sub
    '************************************************************************************************
    '*　処理概要     : フォーム表示前処理                                                            *
    '*　関 数 名     : Load                                                                          *
    '*　引    数     : （INP)sender                                                                  *
    '*                : (INP)e AS System.Evenrtargs                                                   *
    '*　戻 り 値     :                                                                               *
    '*　処理説明     :                                                                               *
    '*                :                                                                               *
    '************************************************************************************************
    Private Sub YK1I03F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form's KeyDown see every key before the focused control's own KeyDown, which is
        ' what makes the shared switches work.
        Me.KeyPreview = True
        '--------------DB接続文字--------------------------
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        ' Each required setting is checked in turn, and an empty value stops start-up; Exit Sub is
        ' needed because Application.Exit does not stop the method that calls it.
        If DB_KBN = "" Then
            Application.Exit()
            Exit Sub
        End If
        DB_SET = Iniset.ComminiRard("DB_SET")
        If DB_SET = "" Then
            Application.Exit()
            Exit Sub
        End If
        '--------------年号取得---------------------------------
        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then
            Application.Exit()
            Exit Sub
        End If
        ' Val returns 0 for an empty or non-numeric setting, so a missing or unreadable start year
        ' is caught by the 0 test.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If
        ' The era year is the current year minus Wareki_Sta_yy; for example, a difference of 7
        ' gives Wareki_NM followed by "07", and a difference of 123 keeps all three digits.
        WK_Dsp_AREA = CStr(Sys_date.Year - Wareki_Sta_yy)          ' 和暦計算
        WK_Dsp_AREA = Wareki_NM + Format(CInt(WK_Dsp_AREA), "00")

        ' Runs only after every setting has been read, so dsp_init and the controls it prepares
        ' can use DB_KBN, DB_SET and WK_Dsp_AREA.
        dsp_init(0)
        Me.Text = PG_ID & "[" & PG_NAME & "] "
    End Sub
    '************************************************************************************************
    '*　処理概要     : タイマー処理                                                                  *
    '*　関 数 名     : Timer1_Tick                                                                   *
    '*　引    数     : （INP)sender                                                                  *
    '*                : (INP)e AS System.Evenrtargs                                                   *
    '*　戻 り 値     :                                                                               *
    '*　処理説明     : タイマー処理                                                                  *
    '*                :                                                                               *
    '************************************************************************************************
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Mid from position 5 drops the first four characters of DspDateTimeFuc and keeps up to
        ' 100 after them, so the era text computed in Load takes their place; trailing spaces pad
        ' the status label.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA + Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) + "     "
    End Sub

    ''' <summary>
    ''' Configures the shared numeric-input helper clsNum for the property-code box and clears every
    ''' field that depends on the code, so nothing from an earlier contract stays on screen.
    ''' </summary>
    Private Sub Text_BukenCD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukenCD.Enter
        ' Mono still raises this Enter after a Leave has moved the focus elsewhere (Windows does not).
        If Me.ActiveControl IsNot Text_BukenCD Then Exit Sub
        With clsNum
            .SetText(Text_BukenCD)
            .Comma = False
            ' Up to six digits, with no comma, decimals or minus sign.
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True     ' 0.00表示
            .Mainasu = False
        End With
        ' Clearing here, rather than in Leave, empties the dependent fields whenever the code is
        ' re-entered, even if the user then leaves without changing it.
        Text_KeiYakuShyaNo.Text = ""
        Text_KeiYakuNo.Text = ""
        Text_KashiKbn.Text = ""
        Labe_KasiKbnNm.Text = ""
        Labe_Name.Text = ""
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
    End Sub

    '************************************************************************************************
    '*　処理概要     : キー操作時の処理                                                              *
    '*　関 数 名     : KeyDown                                                                       *
    '*　引    数     : （INP)sender                                                                  *
    '*                : （INP)e As System.Windows.Forms.KeyEventArgs                                  *
    '*　戻 り 値     :                                                                               *
    '*　処理説明     :                                                                               *
    '*                :                                                                               *
    '************************************************************************************************
    Private Sub Text_BukenCD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukenCD.KeyDown
        ' Handles the property-code box's own keys; because of KeyPreview, the form's KeyDown has
        ' already run and may have moved the focus before this handler runs.
        Dim sql_where As String = ""      ' SQLwhere make
        '===========================================================================================
        ' カーソルキー　右/↓　移動時処理 AND　エンターキー
        '===========================================================================================
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            ' An empty property code skips the 貸付区分 box and goes straight to contract-number
            ' entry.
            If Text_BukenCD.Text = "" Then
                Text_KeiYakuNo.Focus()
            End If
        End If
        '===========================================================================================
        '　物件ファイル　Ｆ９（ガイド表示）                                                         *
        '===========================================================================================
        If e.KeyCode = Keys.F9 Then   '削除データ非表示（表示データの中から選択）
            ' Grid layout 3 is prepared before the query fills it.
            GaidoSet.Gaido_Set(DataGridViewEX1, 3)                                      '********************20/08/23　プロパティ追加　
            ' The F9 list shows every property whose 物件削除日 is '00000000', ordered by code and then
            ' by 貸付区分.
            sql_where = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            sql_where = sql_where & " ORDER BY 物件コード,貸付区分"
            ' On success the grid is marked as holding list 3 and takes the focus so a row can be
            ' picked; otherwise the mark is cleared and the focus stays on the code.
            If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX1, DB_KBN, DB_SET, sql_where) Then
                Grd_Dsp_No = 3
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_BukenCD.Focus()
            End If
        End If

    End Sub
    '================================================================================================
    '　コントロールのフォーカスが外れた時に呼ばれる処理
    '================================================================================================
    Private Sub Text_BukenCD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukenCD.Leave
        ' Looks up open contracts for the entered property code when the focus leaves the box
        ' without an arrow key or F9.
        Dim sql_where As String = ""      ' SQL select
        '===========================================================================================
        ' ↑キー/←キーが押された時は以降の処理を行わない
        '===========================================================================================
        If Key_Dwn_Sw = "ON" Then              ' ↓キー操作チェック
            ' Any of the three switches ends the handler, so stepping through the form with arrows
            ' or opening the F9 list never runs the contract query.
            Exit Sub
        End If
        If Key_Up_Sw = "ON" Then               ' ↑キー操作チェック
            Exit Sub
        End If
        If Key_F9_Sw = "ON" Then               ' F9キー操作チェック
            Exit Sub
        End If
        ' An empty code clears the 貸付区分 and name fields and sends the user to contract-number
        ' entry.
        If Text_BukenCD.Text = "" Then
            Text_KashiKbn.Text = ""
            Labe_KasiKbnNm.Text = ""
            Labe_BukenNM.Text = ""
            ' Mono still raises the Leave of 貸付区分, where the focus was headed (Windows does not): as after ↓,
            ' it skips its look-up.
            Key_Dwn_Sw = "ON"
            Text_KeiYakuNo.Focus()
            Exit Sub
        End If
        '========================================================================================
        ' 賃貸契約ヘッダーファイル
        '========================================================================================
        GaidoSet.Gaido_Set(DataGridViewEX1, 7)                                                    '********************20/08/23　プロパティ追加　
        ' Contract headers are joined to 契約者情報 on 契約者№, which adds the contractor's 氏名 to each
        ' row.
        sql_where = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
        sql_where = sql_where & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
        sql_where = sql_where & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
        sql_where = sql_where & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
        '2018/3/10
        sql_where = sql_where & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Replace(Ohnar_r(8), "'", "''") & "' AND "
        ' Only rows whose 更新日 and 精算日 both equal '00000000' are listed.
        sql_where = sql_where & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
        sql_where = sql_where & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
        ' The code is inserted as a number via Val, which reads leading digits only; for example
        ' "012" becomes 12.
        sql_where = sql_where & " 賃貸契約ヘッダー情報.物件コード =" & Val(Text_BukenCD.Text) & " "
        sql_where = sql_where & " ORDER BY 契約№,契約期間FROM"
        If GaidoSet.Tbl_Sel_Set_7(DataGridViewEX1, DB_KBN, DB_SET, sql_where) Then       '********************20/08/23　プロパティ追加　
            ' Only a single match is taken over directly; with several rows the grid is left
            ' filled and the focus goes wherever the Leave was already heading.
            If DataGridViewEX1.RowCount = 1 Then
                ' Cells 5 and 6 are read by position, so the column order set up by Gaido_Set
                ' layout 7 must not change.
                Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(5).Value
                Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(6).Value
                ' Both globals must be set before TinKeyHed_tbl_read runs, since they are the only
                ' contract values taken from the grid.
                TinKeyHed_tbl_read()
                BukenHed_tbl_read()
                Text_YY.Focus()
            End If
        Else
            ' When Tbl_Sel_Set_7 reports failure, the message is shown and the focus returns to
            ' the code so it can be corrected.
            OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。") '************20/08/23　追加　
            Grd_Dsp_No = ""
            Text_BukenCD.Focus()
        End If
    End Sub

    '----------------------------------------
    '  貸付区分テキスト
    '-----------------------------------------
    ' GridViewマスタ用に変更 2020/08/21
    Private Sub Text_KashiKbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KashiKbn.Enter
        ' Mono still raises this Enter after a Leave has moved the focus elsewhere (Windows does not).
        If Me.ActiveControl IsNot Text_KashiKbn Then Exit Sub
        ' The 貸付区分 box accepts a single digit, with no sign or decimals.
        With clsNum
            .SetText(Text_KashiKbn)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True     ' 0.00表示
            .Mainasu = False
        End With
        ' Clears the contract number, contractor number and name, because any change to 貸付区分 can
        ' pick a different contract.
        Text_KeiYakuNo.Text = ""
        Text_KeiYakuShyaNo.Text = ""
        Labe_Name.Text = ""
        Labe_Memo.Text = "１：部屋　２：駐車場                                                       Ｅｓｃ：終了"
    End Sub
    ' GridViewマスタ用に変更 終わり
    ' ------------------------------------------------------------------------------------------------
    '************************************************************************************************
    '*　処理概要     : キー操作時の処理                                                              *
    '*　関 数 名     : KeyDown                                                                       *
    '*　引    数     : （INP)sender                                                                  *
    '*                : （INP)e As System.Windows.Forms.KeyEventArgs                                  *
    '*　戻 り 値     :                                                                               *
    '*　処理説明     :                                                                               *
    '*                :                                                                               *
    '************************************************************************************************
    Private Sub Text_KashiKbn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KashiKbn.KeyDown

        ' On F9 the contract list is built for the current property; without a property code, F9
        ' does nothing here.
        Dim sql_where As String = ""      ' SQL select
        '===========================================================================================
        '　物件ファイル　Ｆ９（ガイド表示）                                                         *
        '===========================================================================================
        If e.KeyCode = Keys.F9 Then   '削除データ非表示（表示データの中から選択）
            If Text_BukenCD.Text <> "" Then
                GaidoSet.Gaido_Set(DataGridViewEX1, 7)                                                    '********************20/08/23　プロパティ追加　

                ' With a 貸付区分 entered, the list is limited to that class; the query in the next
                ' block is the same without that condition.
                If Text_KashiKbn.Text <> "" Then
                    sql_where = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    sql_where = sql_where & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    sql_where = sql_where & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    sql_where = sql_where & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    '2018/3/10
                    sql_where = sql_where & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Replace(Ohnar_r(8), "'", "''") & "' AND "
                    sql_where = sql_where & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                    sql_where = sql_where & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                    sql_where = sql_where & " 賃貸契約ヘッダー情報.物件コード =" & Val(Text_BukenCD.Text) & " AND "
                    sql_where = sql_where & " 賃貸契約ヘッダー情報.貸付区分 = " & Val(Text_KashiKbn.Text) & " "
                    sql_where = sql_where & " ORDER BY 契約№,契約期間FROM"
                End If
                If Text_KashiKbn.Text = "" Then
                    sql_where = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    sql_where = sql_where & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    sql_where = sql_where & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    sql_where = sql_where & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    '2018/3/10
                    sql_where = sql_where & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Replace(Ohnar_r(8), "'", "''") & "' AND "
                    sql_where = sql_where & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                    sql_where = sql_where & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                    sql_where = sql_where & " 賃貸契約ヘッダー情報.物件コード =" & Val(Text_BukenCD.Text) & " "
                    sql_where = sql_where & " ORDER BY 契約№,契約期間FROM"
                End If
                If GaidoSet.Tbl_Sel_Set_7(DataGridViewEX1, DB_KBN, DB_SET, sql_where) Then        '********************20/08/23　プロパティ追加　
                    ' One row is taken over at once as in Leave; several rows leave the grid
                    ' marked as list 7 with Re_Code "01" and give it the focus for a choice.
                    If DataGridViewEX1.RowCount = 1 Then
                        Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(5).Value
                        Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(6).Value
                        TinKeyHed_tbl_read()
                        BukenHed_tbl_read()
                        Text_YY.Focus()
                    Else
                        Grd_Dsp_No = 7
                        Re_Code = "01"
                        DataGridViewEX1.Focus()
                        ' Returns early so nothing after this branch can take the focus away from
                        ' the grid.
                        Exit Sub
                    End If
                Else
                    ' A failed query shows the message and returns the focus to the 貸付区分 box.
                    OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。") '************20/08/23　追加　
                    Grd_Dsp_No = ""
                    Text_KashiKbn.Focus()
                End If
            End If
        End If

    End Sub
    '==================================================================================================
    '　コントロールのフォーカスが外れた時に呼ばれる処理
    '==================================================================================================
    Private Sub Text_KashiKbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KashiKbn.Leave
        ' Runs the contract look-up for property plus 貸付区分 when the focus leaves the class box,
        ' unless an arrow key or F9 caused the move.
        Dim sql_where As String = ""      ' SQL where
        '===========================================================================================
        ' ↑キー/←キーが押された時は以降の処理を行わない
        '===========================================================================================
        If Key_Up_Sw = "ON" Then              ' ↑キー操作チェック
            Exit Sub
        End If
        If Key_Dwn_Sw = "ON" Then              ' ↓キー操作チェック
            Exit Sub
        End If
        If Key_F9_Sw = "ON" Then               ' F9キー操作チェック
            Exit Sub
        End If
        If Text_KashiKbn.Text = "" Then
            ' An empty class is stored as "0", so the query below filters on 貸付区分 = 0 rather than
            ' dropping that condition.
            Text_KashiKbn.Text = "0"
        End If
        ' Labe_BukenNM still being empty after this call stops the look-up, so no contract query
        ' runs for a property the name read did not fill in.
        BukenHed_tbl_read()  '物件名称取得
        If Labe_BukenNM.Text = "" Then
            Exit Sub
        End If
        '========================================================================================
        ' 賃貸契約ヘッダーファイル
        '========================================================================================
        GaidoSet.Gaido_Set(DataGridViewEX1, 7)                                                    '********************20/08/23　プロパティ追加　
        sql_where = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
        sql_where = sql_where & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
        sql_where = sql_where & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
        sql_where = sql_where & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
        '2018/3/10
        sql_where = sql_where & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Replace(Ohnar_r(8), "'", "''") & "' AND "
        sql_where = sql_where & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
        sql_where = sql_where & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
        ' Unlike the property-code Leave, both the code and the class are used here, each
        ' converted with Val.
        sql_where = sql_where & " 賃貸契約ヘッダー情報.物件コード =" & Val(Text_BukenCD.Text) & " AND "
        sql_where = sql_where & " 賃貸契約ヘッダー情報.貸付区分 = " & Val(Text_KashiKbn.Text) & " "
        sql_where = sql_where & " ORDER BY 契約№,契約期間FROM"
        If GaidoSet.Tbl_Sel_Set_7(DataGridViewEX1, DB_KBN, DB_SET, sql_where) Then          '********************20/08/23　プロパティ追加　
            ' As in the property-code Leave, only a single row fills the contract globals and
            ' moves to Text_YY; otherwise the filled grid is left for the user.
            If DataGridViewEX1.RowCount = 1 Then
                Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(5).Value
                Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(6).Value
                TinKeyHed_tbl_read()
                BukenHed_tbl_read()
                Text_YY.Focus()
            End If
        Else
            OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。") '************20/08/23　追加　
            Grd_Dsp_No = ""
            ' On failure the focus comes back here, which raises this Leave again on the next move
            ' unless an arrow key or F9 is used.
            Text_KashiKbn.Focus()
        End If
    End Sub

    ' GridViewマスタ用に変更 2020/08/21
    Private Sub Text_KeiYakuNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuNo.Enter
        ' Mono still raises this Enter after a Leave has moved the focus elsewhere (Windows does not).
        If Me.ActiveControl IsNot Text_KeiYakuNo Then Exit Sub
        ' The contract-number box also takes up to six plain digits through clsNum.
        With clsNum
            .SetText(Text_KeiYakuNo)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True     ' 0.00表示
            .Mainasu = False
        End With
        ' Only the contractor number and name are cleared here; the property code and 貸付区分 are
        ' kept.
        Text_KeiYakuShyaNo.Text = ""
        Labe_Name.Text = ""
        ' The memo line shows the F9 hint again for this box, replacing the 貸付区分 hint set by the
        ' class box.
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
    End Sub
    ' GridViewマスタ用に変更 終わり
    '-------------------------------------------------------------------------------------------------

End Class
