' Maintains one contractor record in the 契約者情報 table from a single form. The user types or picks a
' contractor number, Keiyakusya_tbl_read loads the matching row into the boxes and sets Up_Md, and
' the confirm box Text_kaku then saves through File_UP_Proc as an insert or update; Ctrl+X there
' deletes, but only after Delete_Chk_Proc finds no rental contracts. Each box's Enter handler
' re-binds a shared input helper (clsNum or clsNomal), and its Leave handler fills defaults,
' checks the value or holds the focus through Keep_Box. DataGridViewEX1 is shared: F9 turns it
' into a contractor picker (Grd_Dsp_No = 2), and after a lookup it lists that contractor's
' contracts. The deletion date is edited as a two-digit era year with month and day, and stored as
' an eight-digit western yyyymmdd value.
Imports GarneNo      'ＤＬＬ共通クラス
Imports GaidoDsp       '入力／選択子画面関連ＤＬＬ
''' <summary>
''' The fields hold helper objects shared by every handler, values read from the ini file at load,
''' and the flags (Up_Md, up_mode, Grd_Dsp_No, the key switches, Keep_Box) that carry state between
''' the Enter, Leave and KeyDown handlers.
''' </summary>
Public Class YK1M06F
    Dim SysErrRog As New ClassErrRog         'ＥｒｒＲｏｇ設定 
    Dim Iniset As New ClassIni               '初期ファイル
    Dim clsNomal As New ClassChraTxt         'キャラクタ設定クラス変数定義
    Dim clsNum As New ClassNumTxt            '金額クラスの宣言
    Dim claComb As New ClassComboTxt         'コンボボックス設定クラス変数定義
    Dim MstRead As New ClassDbIndxMSTRead    'マスターＤＢ参照
    Dim MltRead As New ClassDbIndxMltRade    'マルチレコードＤＢ参照
    Dim MstIO As New ClassDbIndxMSTKou       'マスターＤＢ更新
    Dim MltIO As New ClassDbIndxMltKou       'マルチレコードＤＢ更新
    Dim OrgFormat As New ClassFormat         '書式設定クラスの変数定義
    Dim OrgMsgBox As New ClassMsgBox         'メッセージボックス
    Dim DspYMDHMS As New ClassDspDateTime    '年月日時分秒
    Dim DspGridSet As New ClassOrgGridSet    'グリッドのメソッドＣｌａｓｓ
    Dim GaidoSet As New GaidoSetProc         'ガイド用クラス変数
    ''' <summary>
    ''' "" means the grid is not picking; 2 is stored after F9 loads the contractor list. While it
    ''' is set, Text_Keiyaku_No_Leave skips its lookup, because that Leave fires as the focus moves
    ''' into the grid; the grid handlers clear it once a row is taken or picking is cancelled.
    ''' </summary>
    Dim Grd_Dsp_No As String                 'グリッドダイレクトより値がとんできた時の処理
    Dim DB_KBN As String                     'ＤＢ区分
    Dim DB_SET As String                     'ＤＢ’SET条件
    Dim INI_FILE As String = "COMMON.INI"    '初期ファイル名 
    Dim PG_ID As String = "YK1M06" 'プログラムＩＤをセット
    Dim PG_NAME As String = "契約者情報設定"                            'プログラム名称をセット
    ''' <summary>
    ''' "1" after a successful read, "0" when no row came back, "" after dsp_init. Text_kaku_Leave
    ''' uses it to choose update or insert, and Ctrl+X delete is offered only when it is "1".
    ''' </summary>
    Dim Up_Md As String                      'データ取得時に存在しているか判定するフラグ(”１：存在する　”０：存在しない”)
    ''' <summary>
    ''' Reset to 0 on every Leave of Text_kaku; File_UP_Proc picks its INSERT, UPDATE or DELETE from
    ''' this value, and runs no statement for any other value.
    ''' </summary>
    Dim up_mode As String                    '処理ステータス (１＝新規、２＝更新、３＝削除)
    ''' <summary>
    ''' Read by Text_DelYY_Leave so that moving out of the year box with the arrow keys does not
    ''' trigger its defaulting and forced focus jumps.
    ''' </summary>
    Dim Key_UP_SW As String                  'ＵＰキーの操作状態(ＯＮ/ＯＦＦ）
    Dim Key_Dwn_SW As String                 'ＤＯＷＮキーの操作状態(ＯＮ/ＯＦＦ)
    Dim F9_SW As String                      'Ｆ９キーの操作状態(ＯＮ/ＯＦＦ）
    ' Mono raises Leave while the box being left still holds the focus, so that box's own Focus()
    ' there does nothing. A Leave that keeps the focus on its box names it in Keep_Box: the box's
    ' Validating, raised next, cancels the move, and the Enter raised on it again is cut short.
    Dim Keep_Box As Control
    ''' <summary>
    ''' Only these four boxes are ever stored in Keep_Box, so only they need the cancel; a box that
    ''' starts using Keep_Box must be added here and also needs the early exit in its Enter handler.
    ''' </summary>
    Private Sub Keep_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text_Keiyaku_No.Validating, Text_DelMM.Validating, Text_DelDD.Validating, Text_kaku.Validating
        e.Cancel = sender Is Keep_Box
    End Sub
    Dim Wareki_NM As String                  '和暦名称の取得
    Dim Wareki_Sta_yy As Integer             '和暦開始年
    Dim WK_Dsp_AREA As String                '画面上部表示エリア編集
    ''' <summary>
    ''' Taken once when the form is created, so the era year in the status bar is computed from the
    ''' start time and is not recalculated while the program runs.
    ''' </summary>
    Dim Sys_date As DateTime = Now           'システム日付と時刻
    'キー入力制御
    Private Sub YK1M06F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Both switches are cleared on every key so that they describe only the current key; the
        ' Leave handlers raised by SelectNextControl below read them while this handler is still
        ' running.
        Key_Dwn_SW = ""
        Key_UP_SW = ""
        'エンターキー及びカーソルキーの入力制御                                   
        If Me.ActiveControl.Name <> "DataGridViewEX1" Then
            If e.KeyCode = Keys.Enter Then
                If e.Control = True Then Exit Sub
                ' Enter moves forward and Shift+Enter moves back; with Ctrl held the whole handler
                ' exits and the key is left to the control.
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.Down Then
                If e.Control = True Then Exit Sub
                Key_Dwn_SW = "ON"
                ' The switch is set before the move, because the move raises Leave on the current
                ' box, which must already see it.
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.Up Then
                If e.Control = True Then Exit Sub
                Key_UP_SW = "ON"
                ' Up moves to the previous control; with Shift held the direction flips and it
                ' moves forward instead.
                Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If
        End If
        'ESCキーで強制終了
        If e.KeyCode = Keys.Escape Then Application.Exit()
    End Sub
    'エンターキー音消し
    Private Sub YK1M06F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Because KeyPreview is on, the form sees the key first, and marking Return as handled
        ' stops the beep a text box would give.
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
        End If
    End Sub
    'ロード時
    Private Sub YK1M06F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'キープレビューをTrueにする
        KeyPreview = True
        '初期ファイルよりデータ取得 
        DB_KBN = Iniset.ComminiRard("DB_CAT")                   'ＤＢ区分
        ' DB_CAT and DB_SET are passed to every database call, so without them the program ends at
        ' once.
        If DB_KBN = "" Then Application.Exit() : Exit Sub       '取得出来なかったの場合強制終了 
        DB_SET = Iniset.ComminiRard("DB_SET")                   'ＤＢ’SET条件
        If DB_SET = "" Then Application.Exit() : Exit Sub       '取得出来なかったの場合強制終了 
        ''年月日（和暦）条件
        Wareki_NM = Iniset.ComminiRard("Wareki")                 '和暦設定
        If Wareki_NM = "" Then Application.Exit() : Exit Sub
        ' Val turns a missing or non-numeric value into 0, which is why 0 is the failure test; the
        ' value is used as the offset between era and western years.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))       '和暦開始年
        If Wareki_Sta_yy = 0 Then Application.Exit() : Exit Sub
        '画面上部表示エリア編集
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")
        '画面ラベル初期化（クリア）
        Call dsp_init()
        Me.Text = PG_ID & "[" & PG_NAME & "] "        'プログラムＩＤ及びプログラム名表示 
    End Sub
    '------------------------------------------
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The first four characters of the DspDateTimeFuc text are dropped (Mid from position 5,
        ' up to 60 characters) and the era label built at load is put in their place.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc, 5, 60) & "     "     'システム時刻と日付の表示
    End Sub
    '契約者№値取得
    Private Sub Text_Keiyaku_No_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Keiyaku_No.Enter
        ' clsNum is a single shared object, so each Enter binds it to its own box and re-applies
        ' every setting; the settings run before the Keep_Box exit so that a held box is bound
        ' again too.
        With clsNum
            .SetText(Text_Keiyaku_No)
            .Comma = False      '3桁カンマＯＮ／ＯＦＦ
            .MaxLen = 6         'データレングス
            .UseDec = False     '小数点２桁OFF ON/OFF 
            .ZeroStart = True   '0スタートＯＮ２０１５／０１／１３返信より
            .UseSetFocus = True '選択機能の利用ON/OFF
            .Mainasu = False    '０データ又はマイナス時処理有り
        End With
        ' Clearing Keep_Box here ends the hold, so the next Leave of this box is validated
        ' normally again.
        If sender Is Keep_Box Then Keep_Box = Nothing : Exit Sub
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "Ｆ９：契約者情報ガイド選択                                                 Ｅｓｃ：終了"
    End Sub
    '値取得後処理
    '--------------------------------------------------------------
    Private Sub Text_Keiyaku_No_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_Keiyaku_No.KeyDown
        Dim strSQL As String = ""
        ' F9 fills the grid with every contractor in number order; on success the grid takes the
        ' focus in picker mode, otherwise the focus stays in the number box and picker mode stays
        ' off.
        If e.KeyCode = Keys.F9 Then
            '契約者情報ガイド表示
            GaidoSet.Gaido_Set(DataGridViewEX1, 2)                              'Gride設定(契約者情報ガイド)
            strSQL = "SELECT * FROM 契約者情報 ORDER BY 契約者№"      'データベース検索（データ件数取得）
            If GaidoSet.Tbl_Sel_Set_2(DataGridViewEX1, DB_KBN, DB_SET, strSQL) = True Then
                Grd_Dsp_No = 2
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_Keiyaku_No.Focus()
                Exit Sub
            End If
        End If
    End Sub
    '-----------------------------------------------------------
    Private Sub Text_Keiyaku_No_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Keiyaku_No.Leave
        Dim strSQL As String = ""
        ' While picking, the lookup is left to the grid's click or F9 handler.
        If Grd_Dsp_No <> "" Then Exit Sub
        If Text_Keiyaku_No.Text <> "" Then  '契約者№ 
            Call Keiyakusya_tbl_read()
            ' For an existing contractor the grid switches to layout 6 and lists that contractor's
            ' contracts, one row per 契約№, with the property name and lending type joined from
            ' 物件ヘッダー情報, the last contract period and the highest renewal count.
            If Up_Md = "1" Then
                '貸付区分取得（物件ヘッダー情報より)
                GaidoSet.Gaido_Set(DataGridViewEX1, 6)
                strSQL = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分),"
                strSQL += "FIRST(賃貸契約ヘッダー情報.契約者№), LAST(賃貸契約ヘッダー情報.契約期間FROM),"
                strSQL += "LAST(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),賃貸契約ヘッダー情報.契約№ "
                strSQL += " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)"
                ' Val makes the key numeric, so "000123" and "123" both search for 123.
                strSQL += " WHERE 賃貸契約ヘッダー情報.契約者№ = " & Val(Text_Keiyaku_No.Text)
                strSQL += " GROUP BY 契約№"
                GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, strSQL)
            End If
        Else
            ' An empty number is not allowed: the focus is kept here and Keep_Box makes the
            ' following Validating cancel the move.
            Text_Keiyaku_No.Focus() : Keep_Box = Text_Keiyaku_No
            Exit Sub
        End If
    End Sub
    '契約者氏名入力
    Private Sub Text_Simei_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Simei.Enter
        With clsNomal
            .SetText(Text_Simei)
            .MaxLen = 10            'データレングス
            .UseSetFocus = True     '選択機能の利用ON/OFF
        End With
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    '全角、半角チェック
    Private Sub Text_Simei_Leave(sender As Object, e As EventArgs) Handles Text_Simei.Leave
        ' The second argument matches the MaxLen of 10 set on Enter, so the value is reshaped to
        ' the width the box allows.
        Text_Simei.Text = OrgFormat.StrHanZenFunc(Text_Simei.Text, 10)
    End Sub
    '使用料請求先フリガナ入力
    Private Sub Text_Furigana_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Furigana.Enter
        With clsNomal
            .SetText(Text_Furigana)
            .MaxLen = 20            'データレングス
            .UseSetFocus = True     '選択機能の利用ON/OFF
        End With
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_Furigana_Leave(sender As Object, e As EventArgs) Handles Text_Furigana.Leave
        Text_Furigana.Text = OrgFormat.StrHanZenFunc(Text_Furigana.Text, 20)
    End Sub
    '-------------------------------------------------
    ' 契約者区分入力
    Private Sub Text_Keiyaku_Kbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Keiyaku_Kbn.Enter
        With clsNum
            .SetText(Text_Keiyaku_Kbn)
            .Comma = False          '3桁カンマＯＮ／ＯＦＦ
            .MaxLen = 1             'データレングス
            .UseDec = False         '小数点２桁OFF ON/OFF 
            .ZeroStart = True       '0スタートＯＮ２０１５／０１／１３返信より
            .UseSetFocus = True     '選択機能の利用ON/OFF
            .Mainasu = False        '０データ又はマイナス時処理有り
        End With
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "１：個人　　２：法人                                                       Ｅｓｃ：終了"
    End Sub
    Private Sub Text_Keiyaku_Kbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Keiyaku_Kbn.Leave
        ' Only 1 and 2 get a label; any other digit blanks the label but stays in the box, and
        ' Text_kaku_Leave only checks that the box is not empty.
        If Text_Keiyaku_Kbn.Text = "1" Then
            Label_Keiyaku_Kbn.Text = "個人"
        ElseIf Text_Keiyaku_Kbn.Text = "2" Then
            Label_Keiyaku_Kbn.Text = "法人"
        Else
            Label_Keiyaku_Kbn.Text = ""
        End If

    End Sub

    '-------------------------------------------------
    '性別入力(個人の場合のみ可)
    Private Sub Text_Sex_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Sex.Enter
        With clsNum
            .SetText(Text_Sex)
            .Comma = False          '3桁カンマＯＮ／ＯＦＦ
            .MaxLen = 1             'データレングス
            .UseDec = False         '小数点２桁OFF ON/OFF 
            .ZeroStart = True       '0スタートＯＮ２０１５／０１／１３返信より
            .UseSetFocus = True     '選択機能の利用ON/OFF
            .Mainasu = False        '０データ又はマイナス時処理有り
        End With
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "１：男性　　２：女性                                                       Ｅｓｃ：終了"
    End Sub
    Private Sub Text_Sex_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Sex.Leave
        ' Same pattern as the contractor type: 1 and 2 are labelled, anything else leaves the
        ' label blank.
        If Text_Sex.Text = "1" Then
            Label_Sex.Text = "男性"
        ElseIf Text_Sex.Text = "2" Then
            Label_Sex.Text = "女性"
        Else
            Label_Sex.Text = ""
        End If

    End Sub
    '-------------------------------------------------
    '郵便番号(上3桁)入力
    Private Sub Text_Yuno1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Yuno1.Enter
        With clsNum
            .SetText(Text_Yuno1)
            .Comma = False          '3桁カンマＯＮ／ＯＦＦ
            .MaxLen = 3             'データレングス
            .UseDec = False         '小数点２桁OFF ON/OFF 
            .ZeroStart = True       '0スタートＯＮ２０１５／０１／１３返信より
            .UseSetFocus = True     '選択機能の利用ON/OFF
            .Mainasu = False        '０データ又はマイナス時処理有り
        End With
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    '未入力時は000をセット
    Private Sub Text_Yuno1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Yuno1.Leave
        ' A blank first part becomes "000", so the postal code that File_UP_Proc joins from the
        ' two boxes still has its first three characters when the field was skipped.
        If Text_Yuno1.Text = "" Then
            Text_Yuno1.Text = "000"
            Exit Sub
        End If
    End Sub
    '郵便番号(下4桁)入力
    Private Sub Text_Yuno2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Yuno2.Enter
        With clsNum
            .SetText(Text_Yuno2)
            .Comma = False          '3桁カンマＯＮ／ＯＦＦ
            .MaxLen = 4             'データレングス
            .UseDec = False         '小数点２桁OFF ON/OFF 
            .ZeroStart = True       '0スタートＯＮ２０１５／０１／１３返信より
            .UseSetFocus = True     '選択機能の利用ON/OFF
            .Mainasu = False        '０データ又はマイナス時処理有り
        End With
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    '未入力時は0000をセット
    Private Sub Text_Yuno2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Yuno2.Leave
        ' A blank second part becomes "0000", the counterpart of the "000" default in the first
        ' box.
        If Text_Yuno2.Text = "" Then
            Text_Yuno2.Text = "0000"
            Exit Sub
        End If
    End Sub
    '住所(１行目)入力
    Private Sub Text_Jyusyo1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Jyusyo1.Enter
        With clsNomal
            .SetText(Text_Jyusyo1)
            .MaxLen = 30            'データレングス
            .UseSetFocus = True     '選択機能の利用ON/OFF
        End With
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_Jyusyo1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Jyusyo1.Leave
    End Sub

    '住所(2行目)入力
    Private Sub Text_Jyusy2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Jyusyo2.Enter
        With clsNomal
            .SetText(Text_Jyusyo2)
            .MaxLen = 30            'データレングス
            .UseSetFocus = True     '選択機能の利用ON/OFF
        End With
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_Jyusyo2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Jyusyo2.Leave
    End Sub
    '電話番号入力
    Private Sub Text_Tel_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Tel.Enter
        With clsNomal
            .SetText(Text_Tel)
            .MaxLen = 20            'データレングス
            .UseSetFocus = True     '選択機能の利用ON/OFF
        End With
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_Tel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Tel.Leave
    End Sub
    '携帯番号入力
    Private Sub Text_Keitai_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Keitai.Enter
        With clsNomal
            .SetText(Text_Keitai)
            .MaxLen = 20            'データレングス
            .UseSetFocus = True     '選択機能の利用ON/OFF
        End With
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_Keitai_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Keitai.Leave
    End Sub
    '使用者入力
    Private Sub Text_Siyosya_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Siyosya.Enter
        With clsNomal
            .SetText(Text_Siyosya)
            .MaxLen = 10            'データレングス
            .UseSetFocus = True     '選択機能の利用ON/OFF
        End With
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    '全角、半角チェック
    Private Sub Text_Siyosya_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Siyosya.Leave
        Text_Siyosya.Text = OrgFormat.StrHanZenFunc(Text_Siyosya.Text, 10)
    End Sub
    ' 使用者備考入力
    Private Sub Text_SiyosyaBikou_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_SiyosyaBikou.Enter
        With clsNomal
            .SetText(Text_SiyosyaBikou)
            .MaxLen = 20            'データレングス
            .UseSetFocus = True     '選択機能の利用ON/OFF
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    '非必須
    Private Sub Text_SiyosyaBikou_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_SiyosyaBikou.Leave
    End Sub
    '保証人入力
    Private Sub Text_Hosyonin_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Hosyonin.Enter
        With clsNomal
            .SetText(Text_Hosyonin)
            .MaxLen = 10            'データレングス
            .UseSetFocus = True     '選択機能の利用ON/OFF
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    '全角、半角チェック
    Private Sub Text_Hosyonin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Hosyonin.Leave
        Text_Hosyonin.Text = OrgFormat.StrHanZenFunc(Text_Hosyonin.Text, 10)
    End Sub
    '保証人備考入力
    Private Sub Text_HosyoninBikou_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HosyoninBikou.Enter
        With clsNomal
            .SetText(Text_HosyoninBikou)
            .MaxLen = 20            'データレングス
            .UseSetFocus = True     '選択機能の利用ON/OFF
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    ' 非必須
    Private Sub Text_HosyoninBikou_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HosyoninBikou.Leave
    End Sub
    '削除年入力
    Private Sub Text_DelYY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DelYY.Enter
        With clsNum
            .SetText(Text_DelYY)
            .Comma = False          '3桁カンマＯＮ／ＯＦＦ
            .MaxLen = 2             'データレングス
            .UseDec = False         '小数点２桁OFF ON/OFF 
            .ZeroStart = True       '0スタートＯＮ２０１５／０１／１３返信より
            .UseSetFocus = True     '選択機能の利用ON/OFF
            .Mainasu = False        '０データ又はマイナス時処理有り
        End With
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    ' 非必須
    '一度入力後クリアして00にした時に、月日のクリアもする
    Private Sub Text_DelYY_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DelYY.Leave
        ' Arrow-key moves skip everything below, so the focus is not redirected and empty month
        ' and day are left as they are.
        If Key_UP_SW = "ON" Or Key_Dwn_SW = "ON" Then Exit Sub
        If Text_DelYY.Text = "" Then
            Text_DelYY.Text = "00"       '00値はディフォルト値
        End If
        ' "00" means no deletion date: month and day are forced to "00" and disabled, and the
        ' focus goes straight to the confirm box. A single "0" does not match here, so month and
        ' day are enabled, but Text_DelMM_Leave still zeroes them because it tests the value with
        ' Val.
        If Text_DelYY.Text = "00" Then
            Text_DelMM.Text = "00"      '月日の００セット
            Text_DelDD.Text = "00"
            Text_DelMM.Enabled = False  '月日の使用不可
            Text_DelDD.Enabled = False  '月日の使用不可
            Text_kaku.Focus()           '無ければ確認へ移行
        Else
            Text_DelMM.Enabled = True  '月日の使用可
            Text_DelDD.Enabled = True  '月日の使用可
            Text_DelMM.Focus()
        End If
    End Sub
    '削除月入力
    Private Sub Text_DelMM_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DelMM.Enter
        With clsNum
            .SetText(Text_DelMM)
            .Comma = False          '3桁カンマＯＮ／ＯＦＦ
            .MaxLen = 2             'データレングス
            .UseDec = False         '小数点２桁OFF ON/OFF 
            .ZeroStart = True       '0スタートＯＮ２０１５／０１／１３返信より
            .UseSetFocus = True     '選択機能の利用ON/OFF
            .Mainasu = False        '０データ又はマイナス時処理有り
        End With
        If sender Is Keep_Box Then Keep_Box = Nothing : Exit Sub
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    'Text_DelMMのLeave時の処理
    Private Sub Text_DelMM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DelMM.Leave
        ' Whenever the year's value is 0, month and day are zeroed whatever was typed, keeping
        ' them consistent with an empty deletion date.
        If Val(Text_DelYY.Text) = 0 Then
            Text_DelMM.Text = "00"  '内容に関係なく月は"００"にする
            Text_DelDD.Text = "00"  '月がゼロの時は日もゼロにする
            Exit Sub
        End If
        ' A blank month becomes "00", which then fails the 1 to 12 check below, is cleared and
        ' keeps the focus; once a year is given, a month is required.
        If Text_DelMM.Text = "" Then
            Text_DelMM.Text = "00"
        End If
        If Text_DelMM.Text <> "" Then
            ' The month is compared as a number, from 1 to 12.
            If Val(Text_DelMM.Text) < 1 Or Val(Text_DelMM.Text) > 12 Then
                Text_DelMM.Text = ""
                Text_DelMM.Focus() : Keep_Box = Text_DelMM
            End If
        End If
    End Sub
    '削除日入力
    Private Sub Text_DelDD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DelDD.Enter
        With clsNum
            .SetText(Text_DelDD)
            .Comma = False          '3桁カンマＯＮ／ＯＦＦ
            .MaxLen = 2             'データレングス
            .UseDec = False         '小数点２桁OFF ON/OFF 
            .ZeroStart = True       '0スタートＯＮ２０１５／０１／１３返信より
            .UseSetFocus = True     '選択機能の利用ON/OFF
            .Mainasu = False        '０データ又はマイナス時処理有り
        End With
        If sender Is Keep_Box Then Keep_Box = Nothing : Exit Sub
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_DelDD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DelDD.Leave
        ' With no year, or year 0, there is no deletion date, so the day is not checked.
        If Text_DelYY.Text = "" Then Exit Sub
        If CDbl(Text_DelYY.Text) = 0 Then Exit Sub
        If Text_DelDD.Text = "" Then Text_DelDD.Text = "00"
        Dim WK_YY As String = ""
        Dim WK_MM As String = ""
        Dim WK_DD As String = ""
        Dim wk_year As String = ""
        Dim wk_month As String = ""
        Dim wk_day As String = ""
        If Text_DelDD.Text <> "" Then
            If Text_DelYY.Text = "" Then Text_DelYY.Focus() : Exit Sub
            If Text_DelMM.Text = "" Then Text_DelMM.Focus() : Exit Sub
            '和暦を西暦にする
            WK_YY = CInt(Text_DelYY.Text) + Wareki_Sta_yy
            '西暦、月日が正常かチェック
            If DspYMDHMS.yymmddChkFuc(WK_YY, Text_DelMM.Text, Text_DelDD.Text, "Y") <> True Then
                Text_DelDD.Text = ""
                Text_DelDD.Focus() : Keep_Box = Text_DelDD
            End If
        End If
    End Sub
    Private Sub DataGridViewEX1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick
        ' Clicks count only in picker mode, and the header row (index -1) is ignored.
        If Grd_Dsp_No = "" Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim Row_No As Long          'DataGrid行="ROW_No"
        '行№セット（シート1）
        Row_No = e.RowIndex
        If Grd_Dsp_No = 2 Then                      '契約者情報シート
            ' Column 0 of the picker list holds the contractor number; the same read and contract
            ' listing as in Text_Keiyaku_No_Leave follow.
            Text_Keiyaku_No.Text = DataGridViewEX1.Rows(Row_No).Cells(0).Value '契約者№        
            Call Keiyakusya_tbl_read()
            If Up_Md = "1" Then
                '貸付区分取得（物件ヘッダー情報より)
                GaidoSet.Gaido_Set(DataGridViewEX1, 6)
                Dim strSQL As String = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分),"
                strSQL += "FIRST(賃貸契約ヘッダー情報.契約者№), LAST(賃貸契約ヘッダー情報.契約期間FROM),"
                strSQL += "LAST(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),賃貸契約ヘッダー情報.契約№ "
                strSQL += " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)"
                strSQL += " WHERE 賃貸契約ヘッダー情報.契約者№ = " & Val(Text_Keiyaku_No.Text)
                strSQL += " GROUP BY 契約№"
                GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, strSQL)
            End If
            ' Picker mode is cleared before the focus moves on, so later clicks on the contract
            ' list are ignored.
            Grd_Dsp_No = ""
            Text_Simei.Focus()
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    '説明表示
    Private Sub DataGridViewEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX1.Enter
        Labe_Memo.Text = "行を選択して下さい。　　　　Ｆ９：行選択                                    Ｅｓｃ：終了"
    End Sub
    'DataGridViewEX1のKeyDownイベント
    Private Sub DataGridViewEX1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewEX1.KeyDown
        ' F9 on the current row does the same as clicking it.
        If Grd_Dsp_No = "" Then Exit Sub
        If e.KeyCode = Keys.F9 Then
            Dim Row_No As Long          'DataGrid行="ROW_No"
            Dim strSQL As String
            '行№セット（シート1）
            Dim Cellidx As Long = Me.DataGridViewEX1.CurrentCell.RowIndex
            Row_No = Cellidx
            If Grd_Dsp_No = 2 Then                      '契約者情報シート
                Text_Keiyaku_No.Text = DataGridViewEX1.Rows(Row_No).Cells(0).Value '契約者№
                Call Keiyakusya_tbl_read()
                If Up_Md = "1" Then
                    '貸付区分取得（物件ヘッダー情報より)
                    GaidoSet.Gaido_Set(DataGridViewEX1, 6)
                    strSQL = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分),"
                    strSQL += "FIRST(賃貸契約ヘッダー情報.契約者№), LAST(賃貸契約ヘッダー情報.契約期間FROM),"
                    strSQL += "LAST(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),賃貸契約ヘッダー情報.契約№ "
                    strSQL += " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)"
                    strSQL += " WHERE 賃貸契約ヘッダー情報.契約者№ = " & Val(Text_Keiyaku_No.Text)
                    strSQL += " GROUP BY 契約№"
                    GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, strSQL)
                End If
                Grd_Dsp_No = ""
                Text_Simei.Focus()
            End If
        End If
        ' Enter or Tab cancels picking and returns to the number box; picker mode is cleared
        ' first, so that box's next Leave runs the lookup.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If Grd_Dsp_No = 2 Then
                Grd_Dsp_No = ""
                Text_Keiyaku_No.Focus()
            End If
        End If
    End Sub
    '登録区分入力   ５／７移行処理
    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        With clsNum
            .SetText(Text_kaku)
            .Comma = False          '3桁カンマＯＮ／ＯＦＦ
            .MaxLen = 1             'データレングス
            .UseDec = False         '小数点２桁OFF ON/OFF 
            .ZeroStart = False      '0スタートＯＮ２０１５／０１／１３返信より
            .UseSetFocus = True     '選択機能の利用ON/OFF
            .Mainasu = False        '０データ又はマイナス時処理有り
        End With
        ' Returning after a hold exits before the clearing below, so the value that was rejected
        ' is still shown.
        If sender Is Keep_Box Then Keep_Box = Nothing : Exit Sub
        '操作説明表示（ファンクションキー)
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：出力                                                       Ｅｓｃ：終了"
        ' Cleared on every ordinary Enter, so each save needs a fresh "1".
        Text_kaku.Text = ""  '処理区分クリア
    End Sub
    '上カーソルキー、ＣｔｒｌーＸキーの押下で処理させる
    Private Sub text_kaku_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_kaku.KeyDown
        ' Up leaves the confirm box empty, so its Leave saves nothing, and goes back to the year
        ' box; when the year is "00", month and day are disabled, so it goes to the guarantor note
        ' instead.
        If e.KeyCode = Keys.Up Then  '上カーソル
            If Text_DelYY.Text = "00" Then
                Text_kaku.Text = ""
                Text_HosyoninBikou.Focus()
            Else
                Text_kaku.Text = ""
                Text_DelYY.Focus()
            End If
        End If
        ' Ctrl+X deletes only a contractor that was actually read; if contracts still refer to it,
        ' or the delete fails, the focus returns to the number box and the screen is not cleared.
        If Up_Md = "1" Then                      '既存データ存在時のみ行う
            If e.Control = True And e.KeyCode = Keys.X Then
                up_mode = 3
                If Delete_Chk_Proc() = False Then Text_Keiyaku_No.Focus() : Exit Sub
                '契約情報ファイル更新
                '登録エラー時処理
                If File_UP_Proc() = False Then Text_Keiyaku_No.Focus() : Exit Sub
                '画面初期化
                Call dsp_init()
                Text_Keiyaku_No.Focus()
            End If
        End If
    End Sub
    '確認項目入力後処理
    Private Sub Text_kaku_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Leave
        ' Resetting here keeps a delete mode set by Ctrl+X from carrying into a save.
        up_mode = 0             'ステータス初期化
        ' An empty confirm box, for example after leaving with Up, saves nothing.
        If Text_kaku.Text = "" Then Exit Sub
        If Text_Keiyaku_No.Text = "" Then Text_Keiyaku_No.Focus() : Exit Sub
        If Text_Simei.Text = "" Then Text_Simei.Focus() : Exit Sub
        If Text_Keiyaku_Kbn.Text = "" Then Text_Keiyaku_Kbn.Focus() : Exit Sub
        ' Sex is required only for an individual (contractor type 1); for any other type a blank
        ' sex is stored as "0".
        If Text_Keiyaku_Kbn.Text = "1" Then
            If Text_Sex.Text = "" Then Text_Sex.Focus() : Exit Sub
        Else
            If Text_Sex.Text = "" Then Text_Sex.Text = "0"
        End If
        ' Only 1 confirms: for example "1" with Up_Md "1" updates the row, and "1" with Up_Md "0"
        ' inserts it.
        If CDbl(Text_kaku.Text) = 1 Then
            If CDbl(Up_Md) = 1 Then          '契約者情報データ存在チェック
                up_mode = 2                 'ステータスセット
            Else
                up_mode = 1                 'ステータスセット
            End If
        End If
        '不明
        If CDbl(up_mode) = 0 Then           'ステータス未確定の場合
            Text_kaku.Focus() : Keep_Box = Text_kaku
            Exit Sub
        End If
        '契約情報ファイルUP処理 エラーの時はFalse
        If File_UP_Proc() = False Then Text_Keiyaku_No.Focus() : Exit Sub
        '画面初期化
        Call dsp_init()
        ' After a save the boxes are cleared and the grid is set back to layout 2.
        GaidoSet.Gaido_Set(DataGridViewEX1, 2)            'Ｇｒｉｄｚ設定(物件情報)
    End Sub
    '画面クリア
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        Up_Md = ""
        Text_Keiyaku_No.Text = "" '契約者№
        Text_Simei.Text = ""      '契約者名
        Text_Furigana.Text = ""   'フリガナ
        Text_Sex.Text = ""        'sex
        Label_Sex.Text = ""        'sex
        Text_Keiyaku_Kbn.Text = ""   '契約者区分（１：個人、２：法人）
        Label_Keiyaku_Kbn.Text = ""
        Text_Yuno1.Text = ""         '郵便番号(上3桁)
        Text_Yuno2.Text = ""  '郵便番号(下4桁)
        Text_Tel.Text = ""      '電話番号
        Text_Keitai.Text = ""   '携帯番号      
        Text_Jyusyo1.Text = ""   '住所１
        Text_Jyusyo2.Text = ""   '住所２
        Text_Siyosya.Text = "" '使用料請求先（使用者）
        Text_SiyosyaBikou.Text = ""   '使用料請求先（使用者）備考
        Text_Hosyonin.Text = ""       '保証人
        Text_HosyoninBikou.Text = ""   '保証人備考
        Text_DelYY.Text = ""          '削除日（年）
        Text_DelMM.Text = ""          '削除日（月）
        Text_DelDD.Text = ""          '削除日（日）
        Text_kaku.Text = ""
        Label_Wareki.Text = Wareki_NM
    End Sub
    'データ取得(契約者情報Read)
    Private Sub Keiyakusya_tbl_read()
        Dim strSQL As String
        Dim Read_data() As String         '返り値受け渡し
        Dim Read_max As Integer
        Dim WK_delDD As String
        '契約者情報検索  - 契約者情報から単一レコード取得
        strSQL = "SELECT * FROM 契約者情報 WHERE 契約者№ = " & Val(Text_Keiyaku_No.Text)
        strSQL += " ORDER BY 契約者№"
        ' The result is one array of field values in the table's column order; when no row is
        ' found or the read fails, its last element is "EOF" or "ERR".
        Read_data = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, strSQL, "契約者情報", "")
        Read_max = Read_data.Length - 1
        If Read_data(Read_max) = "EOF" Or Read_data(Read_max) = "ERR" Then
            ' No row: the typed number is kept, the other boxes are emptied and the deletion date
            ' is set to "00", so the next save becomes an insert.
            Up_Md = "0"         'データが無い状態"
            Text_Simei.Text = ""      '契約者名
            Text_Furigana.Text = ""   'フリガナ
            Text_Sex.Text = ""        'sex
            Label_Sex.Text = "" 
            Text_Keiyaku_Kbn.Text = ""   '契約者区分（１：個人、２：法人）
            Label_Keiyaku_Kbn.Text = ""
            Text_Yuno1.Text = ""         '郵便番号(上3桁)
            Text_Yuno2.Text = ""  '郵便番号(下4桁)
            Text_Tel.Text = ""      '電話番号
            Text_Keitai.Text = ""   '携帯番号      
            Text_Jyusyo1.Text = ""   '住所１
            Text_Jyusyo2.Text = ""   '住所２
            Text_Siyosya.Text = "" '使用料請求先（使用者）
            Text_SiyosyaBikou.Text = ""   '使用料請求先（使用者）備考
            Text_Hosyonin.Text = ""   '保証人
            Text_HosyoninBikou.Text = ""   '保証人備考
            Text_DelYY.Text = "00"          '削除日（年）
            Text_DelMM.Text = "00"          '削除日（月）
            Text_DelDD.Text = "00"          '削除日（日）
        Else
            'データが有る状態
            Up_Md = "1"             'データが有る事をセット
            ' The number is shown padded to six digits, for example 123 becomes "000123".
            Text_Keiyaku_No.Text = Format(CInt(Read_data(0)), "000000")	'契約者№
            Text_Simei.Text = Read_data(1) '契約者名
            Text_Furigana.Text = Read_data(2) 'フリガナ
            Text_Sex.Text = Format(CInt(Read_data(3)), "0") 'sex
            If Read_data(3) = 1 Then Label_Sex.Text = "男性"
            If Read_data(3) = 2 Then Label_Sex.Text = "女性"
            Text_Keiyaku_Kbn.Text = Format(CInt(Read_data(4)), "0") '契約者区分（１：個人、２：法人）
            If Read_data(4) = 1 Then Label_Keiyaku_Kbn.Text = "個人"
            If Read_data(4) = 2 Then Label_Keiyaku_Kbn.Text = "法人"
            ' The postal code is kept as one string: its first three characters go to the first
            ' box and the next four to the second, for example "1234567" becomes "123" and "4567".
            Text_Yuno1.Text = Mid(Format(Read_data(7), ""), 1, 3)
            Text_Yuno2.Text = Mid(Format(Read_data(7), ""), 4, 4)
            Text_Tel.Text = Read_data(5) '電話番号
            Text_Keitai.Text = Read_data(6) '携帯番号      
            Text_Jyusyo1.Text = Read_data(8)
            Text_Jyusyo2.Text = Read_data(9)
            Text_Siyosya.Text = Read_data(10)
            Text_SiyosyaBikou.Text = Read_data(12)
            Text_Hosyonin.Text = Read_data(13)
            Text_HosyoninBikou.Text = Read_data(20)
            ' A stored deletion date of 0 means none, so month and day are disabled, as when "00"
            ' is entered for the year.
            If Read_data(21) = 0 Then
                Text_DelYY.Text = "00"          '削除日（年）
                Text_DelMM.Text = "00"          '削除日（月）
                Text_DelDD.Text = "00"          '削除日（日）
                WK_delDD = "000000"
                Text_DelMM.Enabled = False
                Text_DelDD.Enabled = False 
            Else
                ' Subtracting the offset times 10000 turns yyyymmdd into era yymmdd; for example
                ' 20050315 with an offset of 2000 gives 50315, padded to "050315" and split into
                ' "05", "03" and "15".
                WK_delDD = Format(CDbl(Read_data(21)) - (Wareki_Sta_yy * 10000), "000000")    '削除日(西暦を和暦へ)
                Text_DelYY.Text = Mid(Format(WK_delDD, ""), 1, 2)          '削除日（年）
                Text_DelMM.Text = Mid(Format(WK_delDD, ""), 3, 2)          '削除日（月）
                Text_DelDD.Text = Mid(Format(WK_delDD, ""), 5, 2)          '削除日（日）
                Text_DelMM.Enabled = True
                Text_DelDD.Enabled = True
            End If
        End If
    End Sub
    '削除時のチェック(契約情報あるか)
    Private Function Delete_Chk_Proc()
        Dim Read_data() As String '返り値受け渡し
        Dim Read_max As Integer
        Dim strSQL As String = ""
        '賃貸契約ヘッダー情報検索  - 賃貸契約ヘッダー情報から単一レコード取得
        strSQL = "SELECT * FROM 賃貸契約ヘッダー情報 WHERE "      '賃貸契約ヘッダー情報で削除チェック
        strSQL += "契約者№ = " & Val(Text_Keiyaku_No.Text)	 '契約者№
        strSQL += " ORDER BY 契約者№"
        Read_data = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, strSQL, "賃貸契約ヘッダー情報", "")
        Read_max = Read_data.Length - 1
        If Read_data(Read_max) = "EOF" Or Read_data(Read_max) = "ERR" Then
        Else
            '賃貸契約情報があるとドウもならないぞ！
            OrgMsgBox.MsgBoxSetFunc("SYS997", "賃貸契約情報が有り、削除出来ません。")
            Return False
        End If
        Return True
    End Function
    'ファイル更新・追加（契約者情報）
    Private Function File_UP_Proc()
        Dim strSQL As String = ""
        Dim WK_delYY As String
        Dim WK_Cnt As Integer
        Dim WK_delDD As String
        Dim WK_Yuno As String     '郵便番号の編集
        Dim WK_Date As String
        Dim WK_Time As String
        Dim WK_Date_time As DateTime
        WK_Cnt = 0
        '契約者情報ファイル
        WK_Date_time = Now
        ' Era year, month and day are joined into yyyymmdd; for example "05", "03", "15" with an
        ' offset of 2000 give "20050315", and a year of "00" gives "00000000".
        If Text_DelYY.Text <> "00" Then
            WK_delYY = CInt(Text_DelYY.Text) + Wareki_Sta_yy
            WK_delDD = Format(CInt(WK_delYY), "0000") & Format(CInt(Text_DelMM.Text), "00") & Format(CInt(Text_DelDD.Text), "00")
        Else
            WK_delDD = "00000000"
        End If
        WK_Yuno = Text_Yuno1.Text + Text_Yuno2.Text   '郵便番号の編集
        ' The update date and time are written as yyyymmdd and hhmmss taken from a single Now, so
        ' both belong to the same moment.
        WK_Date = Format(WK_Date_time.Year, "0000") & Format(WK_Date_time.Month, "00") & Format(WK_Date_time.Day, "00")
        WK_Time = Format(WK_Date_time.Hour, "00") & Format(WK_Date_time.Minute, "00") & Format(WK_Date_time.Second, "00")
        ' The insert writes every column; the guarantor's furigana, address, telephone numbers and
        ' the user's furigana have no boxes on this form, so fixed blanks and "0000000" are stored
        ' for them.
        If CDbl(up_mode) = 1 Then                 '登録処理
            strSQL = ""                     'SQL初期化
            strSQL = "INSERT INTO 契約者情報( "
            strSQL += "契約者№,"
            strSQL += "氏名,"
            strSQL += "ふりなが,"
            strSQL += "性別,"
            strSQL += "契約者区分,"
            strSQL += "電話番号,"
            strSQL += "携帯番号,"
            strSQL += "郵便番号,"
            strSQL += "住所１,"
            strSQL += "住所２,"
            strSQL += "使用者氏名,"
            strSQL += "使用者ふりがな,"
            strSQL += "使用人備考,"
            strSQL += "保証人氏名,"
            strSQL += "保証人ふりがな,"
            strSQL += "保証人郵便番号,"
            strSQL += "保証人住所１,"
            strSQL += "保証人住所２,"
            strSQL += "保証人電話番号,"
            strSQL += "保証人携帯番号,"
            strSQL += "保証人備考,"
            strSQL += "削除日,"
            strSQL += "ＵＰＤ日付,"
            strSQL += "ＵＰＤ時間) "
            strSQL += "VALUES("
            strSQL += Val(Text_Keiyaku_No.Text) & ","                          '契約者№
            ' Each single quote is doubled so the typed text stays inside its SQL string literal.
            strSQL += "'" & Replace(Text_Simei.Text, "'", "''") & "',"                        '契約者名称
            strSQL += "'" & Replace(Text_Furigana.Text, "'", "''") & "',"                     'フリガナ
            strSQL += Val(Text_Sex.Text) & ","	                                'sex
            strSQL += Val(Text_Keiyaku_Kbn.Text) & ","                         '契約者区分（１：個人、２：法人）
            strSQL += "'" & Replace(Text_Tel.Text, "'", "''") & "',"                           '電話番号
            strSQL += "'" & Replace(Text_Keitai.Text, "'", "''") & "',"                        '携帯番号
            strSQL += "'" & Replace(WK_Yuno, "'", "''") & "',"                                '郵便番号(上下編集済)
            strSQL += "'" & Replace(Text_Jyusyo1.Text, "'", "''") & "',"                       '住所１
            strSQL += "'" & Replace(Text_Jyusyo2.Text, "'", "''") & "',"                       '住所２
            strSQL += "'" & Replace(Text_Siyosya.Text, "'", "''") & "',"                       '使用者氏名
            strSQL += "'',"                                                '使用者ふりがな
            strSQL += "'" & Replace(Text_SiyosyaBikou.Text, "'", "''") & "',"                  '使用者備考
            strSQL += "'" & Replace(Text_Hosyonin.Text, "'", "''") & "',"                      '保証人氏名名
            strSQL += "'',"                                                '保証人ふりがな
            strSQL += "'0000000',"                                         '保証人郵便番号
            strSQL += "'',"                                                '保証人住所１
            strSQL += "'',"                                                '保証人住所２
            strSQL += "'',"                                                '保証人電話番号
            strSQL += "'',"                                                '保証人携帯番号
            strSQL += "'" & Replace(Text_HosyoninBikou.Text, "'", "''") & "',"                 '保証人備考
            strSQL += "'" & WK_delDD & "',"                                '削除日
            strSQL += "'" & WK_Date & "',"                                 'ＵＰＤ日付
            strSQL += "'" & WK_Time & "')"                                 'ＵＰＤ時間
            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, strSQL) <> True Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,登録されませんでした。(契約者情報)")
                Return False
            End If
        End If
        ' The update changes only the columns that have boxes; the columns the insert fills with
        ' fixed values keep what is stored.
        If CDbl(up_mode) = 2 Then                     '更新処理
            strSQL = ""                     'SQL初期化
            strSQL += "UPDATE 契約者情報 SET "
            strSQL += " 氏名 = '" & Replace(Text_Simei.Text, "'", "''") & "', "
            strSQL += " ふりなが = '" & Replace(Text_Furigana.Text, "'", "''") & "', "
            strSQL += " 性別 = '" & Replace(Text_Sex.Text, "'", "''") & "', "
            strSQL += " 契約者区分 = " & Val(Text_Keiyaku_Kbn.Text) & ", "
            strSQL += " 電話番号 = '" & Replace(Text_Tel.Text, "'", "''") & "', "
            strSQL += " 携帯番号 = '" & Replace(Text_Keitai.Text, "'", "''") & "', "
            strSQL += " 郵便番号 = '" & Replace(WK_Yuno, "'", "''") & "', "
            strSQL += " 住所１ = '" & Replace(Text_Jyusyo1.Text, "'", "''") & "', "
            strSQL += " 住所２ = '" & Replace(Text_Jyusyo2.Text, "'", "''") & "', "
            strSQL += " 使用者氏名 = '" & Replace(Text_Siyosya.Text, "'", "''") & "', "
            strSQL += " 使用人備考 = '" & Replace(Text_SiyosyaBikou.Text, "'", "''") & "', "
            strSQL += " 保証人氏名 = '" & Replace(Text_Hosyonin.Text, "'", "''") & "', "
            strSQL += " 保証人備考 = '" & Replace(Text_HosyoninBikou.Text, "'", "''") & "', "
            strSQL += " 削除日 = " & WK_delDD & ", "
            strSQL += " ＵＰＤ日付 = " & WK_Date & ", "
            strSQL += " ＵＰＤ時間 = '" & WK_Time & "' "
            strSQL += " WHERE "
            strSQL += " 契約者№ = " & Val(Text_Keiyaku_No.Text)
            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, strSQL) <> True Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(契約者情報)")
                Return False
            End If
        End If
        ' The delete removes the one row whose number matches the box; the rental-contract check
        ' is done by Delete_Chk_Proc before this is called.
        If CDbl(up_mode) = 3 Then                 '削除処理
            strSQL = ""                     'SQL初期化
            strSQL = "DELETE FROM 契約者情報 WHERE "
            strSQL += " 契約者№ = " & Val(Text_Keiyaku_No.Text)
            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, strSQL) <> True Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,削除されませんでした。(契約者情報)")
                Return False
            End If
        End If
        Return True
End Function
End Class
