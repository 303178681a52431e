' Maintains the 入金口座情報 table. The user types a processing type (1 register, 3 change, 9 delete)
' and an account number, either typed or picked from the F9 grid. Leaving the number box runs
' NYUKINKOUZA_tbl_read, which fills the edit boxes and sets Up_Md to 1 if the record exists and 0
' if not. Typing 1 in Text_kaku turns the type and Up_Md into up_mode, and File_UP_Proc runs one
' INSERT, UPDATE or DELETE before the screen is cleared. Load must first read the database
' settings that every query passes along. Keep_Box, Grd_Dsp_No and KeyUP_SW carry state between
' the focus and key handlers.
Imports OrgUCDataGridViewEX

Public Class YK1M04F
    '==========================================
    '  障害レポート取り込みクラス定義　2016/03
    '==========================================
    Dim SysErrRog As New GarneNo.ClassErrRog

    '==========================================
    '  共通情報利用クラス定義　2014/06
    '==========================================
    Dim Iniset As New GarneNo.ClassIni

    '==========================================
    '　クラス定義
    '==========================================
    Dim clsNomal As New GarneNo.ClassChraTxt                       '文字検証tectbox用
    ''' <summary>
    ''' clsNum is one instance shared by all the numeric boxes. Each of their Enter handlers calls
    ''' SetText on the box being entered and rewrites MaxLen, ZeroStart and the other options, so a
    ''' new numeric box needs the full With block in its own Enter handler. clsNomal is shared the
    ''' same way by the text boxes.
    ''' </summary>
    Dim clsNum As New GarneNo.ClassNumTxt                          '数字検証tectbox用
    Dim claComb As New GarneNo.ClassComboTxt                       'combobox用
    '#######################################
    'データベース用
    '#######################################
    Dim MstRead As New GarneNo.ClassDbIndxMSTRead                    'インデックス用マスタ参照用クラス
    Dim MltRead As New GarneNo.ClassDbIndxMltRade                    'インデックス用マルチ専用 コマンド参照用クラス
    ''' <summary>
    ''' Every INSERT, UPDATE and DELETE in File_UP_Proc goes through this instance, one statement
    ''' per call; a False result is reported with a SYS999 message.
    ''' </summary>
    Dim MstIO As New GarneNo.ClassDbIndxMSTKou                       'インデックス用マスタ更新用クラス
    Dim MltIO As New GarneNo.ClassDbIndxMltKou               '基本的にこれを使う　'インデックス用マスタ トランザクション更新用クラス

    Dim OrgFormat As New GarneNo.ClassFormat                       '文字編集用クラス
    Dim OrgMsgBox As New GarneNo.ClassMsgBox                       'メッセージボックス
    Dim DspYMDHMS As New GarneNo.ClassDspDateTime                  'クロック表示
    Dim DspGridSet As New GarneNo.ClassOrgGridSet                  '一覧表示用グリッドセットクラス
    ''' <summary>
    ''' Fills DataGridViewEX1 for the F9 guide. Text_NYUKINNO_KeyDown calls Gaido_Set first and then
    ''' Tbl_Sel_Set_5 with the SELECT it builds.
    ''' </summary>
    Dim GaidoSet As New GaidoDsp.GaidoSetProc                        '一覧表示用ガイドセットクラス

    '###########################################
    'データグリッドビュー制御用
    '###########################################
    Dim Grd_Dsp_No As String             'データグリッドビュー位置 呼び出し元識別用ﾃﾞｰﾀグリッドビュー識別位置

    '#######################################
    'データベース制御用
    '#######################################
    Dim DB_KBN As String                                         'データベース 種類
    ''' <summary>
    ''' DB_KBN and DB_SET come from the DB_CAT and DB_SET entries read in Load and are passed
    ''' unchanged to every database call on this form; Load ends the application when either is
    ''' empty.
    ''' </summary>
    Dim DB_SET As String                                         'データベース 格納場所
    Dim INI_FILE As String = "COMMON.INI"                        'イニファイル　格納場所
    Dim PG_ID As String = "YK1M04"                               'プログラムID
    Dim PG_NAME As String = "入金口座情報設定"                              'プログラム名
    ''' <summary>
    ''' Set by NYUKINKOUZA_tbl_read to "1" when the typed number matches a record and to "0"
    ''' otherwise. The number box's Leave and Text_kaku_Leave compare it with 1 and 0 to decide
    ''' whether the chosen processing type is allowed.
    ''' </summary>
    Dim Up_Md As String                                          'アップデート内容　0:新規　1:更新

    ''' <summary>
    ''' Set in Text_kaku_Leave and read there and by File_UP_Proc: 1 INSERT, 2 UPDATE, 3 DELETE, 0
    ''' nothing to do. These codes differ from the processing type typed in Text_SYORIKBN, where
    ''' change is 3 and delete is 9.
    ''' </summary>
    Dim up_mode As String                                        '新規・変更・削除モード　1:新規　2:変更　3:削除

    '#######################################
    'フラグ制御用
    '#######################################
    Dim KeyUP_SW As String  'キーアップスイッチ
    Dim F9_SW As String     'F9ガイドスイッチ

    ' Mono raises Leave while the box being left still holds the focus, so that box's own Focus()
    ' there does nothing. A Leave that keeps the focus on its box names it in Keep_Box: the box's
    ' Validating, raised next, cancels the move, and the Enter raised on it again keeps the Leave's
    ' memo line.
    Dim Keep_Box As Control
    ''' <summary>
    ''' Handles the four boxes whose Leave handlers can refuse a value. Only the box stored in
    ''' Keep_Box has its move cancelled; for any other box, or when Keep_Box is Nothing, the focus
    ''' moves on as usual.
    ''' </summary>
    Private Sub Keep_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text_SYORIKBN.Validating, Text_NYUKINNO.Validating, Text_YOKINKBN.Validating, Text_kaku.Validating
        e.Cancel = sender Is Keep_Box
    End Sub

    '#######################################
    '年号の制御用
    '#######################################
    Dim Wareki_NM As String                                    'イニファイル 参照項目名 和暦名称 略語 後ろに年号をセット
    ''' <summary>
    ''' Read from the INI entry Wareki_Sta_yy through Val. Subtracting it from the system year gives
    ''' the era year shown in the status bar.
    ''' </summary>
    Dim Wareki_Sta_yy As Integer                               '共通INIファイル 和暦開始年 西暦年号から引く数
    ''' <summary>
    ''' Built once in Load as Wareki_NM followed by the two-digit era year, then reused on every
    ''' Timer1 tick.
    ''' </summary>
    Dim WK_Dsp_AREA As String                                  '作業用　出力する年号をセット

    '#######################################
    'システム時刻よりクロックデータ取得
    '#######################################
    Dim Sys_date As Date = Date.Now                              'システム日付

    '####################################################################****************************************
    '    ファンクションキー等の制御処理
    '####################################################################****************************************
    Private Sub YK1M04F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        '初期設定ログ呼び出し該当部分
        'DataGridViewEX1_KeyDown                          '初期設定  データグリッド内部のキー動作
        'DataGridViewEX1_Enter                            '初期設定　データグリッド内部動作
        'DataGridViewEX1_CellClick                        'マウス操作によるクリック時の動作
        'Text_NYUKINNO_KeyDown                            '入金口座番号の選択を操作するキーチェック

        If Not Me.ActiveControl.Name = "DataGridViewEX1" Then
            ' Enter and Down move to the next control in tab order, and Shift reverses them. Up
            ' moves to the previous control, and Shift+Up moves forward. With Ctrl held none of
            ' these keys moves the focus. The grid is excluded from this block, so these keys keep
            ' their own handling inside it.
            If e.KeyCode = Keys.Enter AndAlso Not e.Control Then
                '　後ろコントロールのリスト
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.Down AndAlso Not e.Control Then
                '　後ろコントロールのリスト
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.Up AndAlso Not e.Control Then
                '　前ろコントロールのリスト
                Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If
        End If

        ' This test sits outside the grid check, so Escape ends the whole application from any
        ' control, the grid included.
        If e.KeyCode = Keys.Escape Then Application.Exit() '****************************************
    End Sub
    Private Sub YK1M04F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' With KeyPreview on, marking the Enter character handled here keeps it from reaching the
        ' focused text box as a typed character.
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub

    '####################################################################****************************************
    '    初期設定処理
    '####################################################################****************************************
    Private Sub YK1M04F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This lets YK1M04F_KeyDown and YK1M04F_KeyPress see keys before the focused control does;
        ' the form-level navigation depends on it.
        Me.KeyPreview = True

        '##################################
        'データベース種類の読み込み
        '##################################
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        ' Each required INI entry is checked in turn. An empty value ends the application before
        ' dsp_init runs or any query is made.
        If DB_KBN = "" Then
            Application.Exit()
            Exit Sub
        End If

        '##################################
        'データベースの読み込み
        '##################################
        DB_SET = Iniset.ComminiRard("DB_SET")
        If DB_SET = "" Then
            Application.Exit()
            Exit Sub
        End If

        '##################################
        '和暦名称参照
        '##################################
        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then
            Application.Exit()
            Exit Sub
        End If

        '##################################
        '年号開始年数計算 (共通INIファイルの和暦開始年から逆算)
        '##################################

        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        ' Val gives 0 for a missing or non-numeric entry, so those cases stop the program here the
        ' same way as an explicit 0.
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If

        ' The era year is the system year minus Wareki_Sta_yy, padded to two digits. A difference
        ' of 7 becomes Wareki_NM followed by 07, and a difference of 12 becomes Wareki_NM followed
        ' by 12.
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM + Format(CInt(WK_Dsp_AREA), "00")


        Text_SYORIKBN.Text = ""
        Label_SYORI.Text = ""

        ' Load blanks the processing type and its label itself because dsp_init leaves those two
        ' untouched.
        Call dsp_init()

        Me.Text = PG_ID + "[" + PG_NAME + "] "

    End Sub

    '####################################################################****************************************
    'クロック表示処理
    '    ToolStripStatusLabel1にクロックデータを表示する
    '####################################################################****************************************
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        ' Drops the first four characters of the string DspDateTimeFuc returns and puts the era
        ' text built in Load in front of the rest; the trailing spaces pad the label.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA + Mid(DspYMDHMS.DspDateTimeFuc(), 5, 100) + "     "

    End Sub

    '####################################################################****************************************
    '   処理区分入力処理
    '####################################################################****************************************
    Private Sub Text_SYORIKBN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_SYORIKBN.Enter

        '###################
        '検証初期化
        '###################
        With clsNum  'tectboxに数字のみ入力を設定 クラスＲclsNUM 数子検証　右詰　ゼロ値スタート可　フォーカスセットあり
            ' A one-digit box; its Leave handler accepts only 1, 3 and 9.
            .SetText(Text_SYORIKBN)     '数字対象テキスト設定
            .Comma = False              '数字三桁ごとのコンマ 利用しない
            .MaxLen = 1                 '数字入力最大桁数
            .UseDec = False             '数字小数点以下利用
            .ZeroStart = True           'ゼロはじまり有り
            .UseSetFocus = True         'フォーカスセット値
            .Mainasu = False            'マイナス入力
        End With
        ' The validator settings above are applied before this early exit. The box is therefore
        ' set up again even when the focus returns to it after a refused Leave.
        If sender Is Keep_Box Then Keep_Box = Nothing : Exit Sub
        Labe_Memo.Text = "１：登録　３：変更　９：削除                                               Ｅｓｃ：終了"
    End Sub
    Private Sub Text_SYORIKBN_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_SYORIKBN.Leave

        ' An empty processing type is refused by keeping the focus here through Keep_Box, the same
        ' way as any value other than 1, 3 or 9 below.
        If Text_SYORIKBN.Text = "" Then
            Text_SYORIKBN.Focus() : Keep_Box = Text_SYORIKBN
            Exit Sub
        End If

        ' The text is compared as a number, so "1" matches 1, and the label shows the word for the
        ' chosen type.
        If Text_SYORIKBN.Text = 1 Then
            Label_SYORI.Text = "登録"

        ElseIf Text_SYORIKBN.Text = 3 Then
            Label_SYORI.Text = "変更"

        ElseIf Text_SYORIKBN.Text = 9 Then
            Label_SYORI.Text = "削除　"

        Else
            Label_SYORI.Text = ""
            Text_SYORIKBN.Focus() : Keep_Box = Text_SYORIKBN
            Exit Sub
        End If

    End Sub


    '####################################################################****************************************
    '   入金口座テーブル　入金口座データ　番号入力処理
    '####################################################################****************************************
    Private Sub Text_NYUKINNO_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_NYUKINNO.Enter

        With clsNum  'tectboxに数字のみ入力を設定 クラスＲclsNUM 数子検証　右詰　ゼロ値スタート可　フォーカスセットあり
            .SetText(Text_NYUKINNO)     '数字対象テキスト設定
            .Comma = False              '数字三桁ごとのコンマ 利用しない
            ' Account numbers are limited to two digits here; the Leave handler turns an empty box
            ' into 0 before the lookup.
            .MaxLen = 2                 '数字入力最大桁数
            .UseDec = False             '数字小数点以下利用
            .ZeroStart = True           'ゼロはじまり有り
            .UseSetFocus = True         'フォーカスセット値
            .Mainasu = False            'マイナス入力
        End With
        If sender Is Keep_Box Then Keep_Box = Nothing : Exit Sub
        Labe_Memo.Text = "Ｆ９：入金口座ガイド選択                                                   Ｅｓｃ：終了"
    End Sub
    Private Sub Text_NYUKINNO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_NYUKINNO.KeyDown

        'ファンクションキー等の制御処理
        '
        KeyUP_SW = ""
        F9_SW = ""

        'DataGridViewEX1_KeyDown 　Text_NYUKINNO_KeyDown  双方でグローバル変数宣言をしている
        Grd_Dsp_No = 0  '初期化 0現在データグリッド未表示
        Dim WK_SQLSTR As String = ""	   '更新処理用 SQL文 

        ' F9 fills DataGridViewEX1 with every 入金口座情報 row, ordered by account number. On success
        ' Grd_Dsp_No becomes 5 and the grid takes the focus. On failure the focus stays in the
        ' number box and Grd_Dsp_No is set to "".
        If e.KeyCode = Keys.F9 Then
            'データグリッドビューガイド位置設定処理  DataGridViewEX1_KeyDown 　Text_NYUKINNO_KeyDown双方から呼ばれている
            GaidoSet.Gaido_Set(DataGridViewEX1, 5)	'内容取得用

            WK_SQLSTR = "SELECT * FROM 入金口座情報 "
            WK_SQLSTR = WK_SQLSTR + " ORDER BY 入金口座番号"

            'データグリッドビュー読込　　　　Text_NYUKINNO_KeyDown   の場合
            If GaidoSet.Tbl_Sel_Set_5(DataGridViewEX1, DB_KBN, DB_SET, WK_SQLSTR) = True Then
                Grd_Dsp_No = 5
                F9_SW = "ON"
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_NYUKINNO.Focus()
            End If
            Exit Sub
        End If

        ' Up jumps straight back to the processing type box. Setting KeyUP_SW to ON makes this
        ' box's Leave skip the lookup.
        If e.KeyCode = Keys.Up Then

            KeyUP_SW = "ON"
            Text_SYORIKBN.Focus()
        End If

    End Sub
    Private Sub Text_NYUKINNO_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_NYUKINNO.Leave

        'データグリッドビュー表示中の場合 （ガイド内容呼出画面）
        If Grd_Dsp_No = 5 Then   'F9ガイド画面表示中
            Exit Sub
        End If

        'アップアロー処理なら

        If KeyUP_SW = "ON" Then
            Exit Sub
        End If

        ' An empty box is read as account number 0, so the lookup below queries number 0.
        If Text_NYUKINNO.Text = "" Then
            Text_NYUKINNO.Text = 0
        End If

        Call NYUKINKOUZA_tbl_read()

        ' Type 1 (register) needs a number not yet stored, so a found record (Up_Md 1) keeps the
        ' focus here. Types 3 and 9 need an existing record; when none is found, the memo says so
        ' and the focus stays. For type 9 with a record found, the focus jumps to Text_kaku and
        ' the edit boxes are skipped, leaving the values just read in place for the delete.
        If Text_SYORIKBN.Text = 1 Then
            If Up_Md = 1 Then
                Text_NYUKINNO.Focus() : Keep_Box = Text_NYUKINNO
                Exit Sub
            End If
        Else
            If Up_Md = 0 Then

                Labe_Memo.Text = "入金口座情報未登録　　　　Ｆ９：入金口座ガイド選択"
                Text_NYUKINNO.Focus() : Keep_Box = Text_NYUKINNO
                Exit Sub
            Else
                If Text_SYORIKBN.Text = 9 Then  '削除の場合（削除時は全項目表示のまま）
                    Text_kaku.Focus()
                    Exit Sub
                End If
            End If
        End If

    End Sub


    '####################################################################****************************************
    '   入金口座テーブル　情報　入金口座名(会社名）　入力処理
    '####################################################################****************************************
    Private Sub Text_NYUKIN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_NYUKIN.Enter

        With clsNomal  'テキストボックスに文字のみ入力を設定 クラスclsNomal 文字検証
            .SetText(Text_NYUKIN)
            .MaxLen = 20       '最大桁数
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    Private Sub Text_NYUKIN_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_NYUKIN.Leave
        ' StrHanZenFunc gets the same length, 20, as the MaxLen set on Enter, and its result
        ' replaces the typed name.
        Text_NYUKIN.Text = OrgFormat.StrHanZenFunc(Text_NYUKIN.Text, 20) ' A: 2015.6.25 一次対応
    End Sub

    '####################################################################****************************************
    '   入金口座テーブル　情報　入金口座(銀行コード)　入力処理
    '####################################################################****************************************
    Private Sub Text_GINKOUNO_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_GINKOUNO.Enter

        With clsNum  'tectboxに数字のみ入力を設定 クラスＲclsNUM 数子検証　右詰　ゼロ値スタート可　フォーカスセットあり
            .SetText(Text_GINKOUNO)     '数字対象テキスト設定
            .Comma = False              '数字三桁ごとのコンマ 利用しない
            ' The bank code takes up to four digits. An empty box becomes "0000" on Leave, which
            ' NumLiteral later turns into the SQL number 0.
            .MaxLen = 4                 '数字入力最大桁数
            .UseDec = False             '数字小数点以下利用
            .ZeroStart = True           'ゼロはじまり有り
            .UseSetFocus = True         'フォーカスセット値
            .Mainasu = False           'マイナス入力
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    Private Sub Text_GINKOUNO_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_GINKOUNO.Leave
        If Text_GINKOUNO.Text = "" Then
            Text_GINKOUNO.Text = "0000"
        End If
    End Sub

    '####################################################################****************************************
    '   入金口座テーブル　情報　入金口座(銀行名)　入力処理
    '####################################################################****************************************
    Private Sub Text_GINKOUNM_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_GINKOUNM.Enter

        With clsNomal  'テキストボックスに文字のみ入力を設定 クラスclsNomal 文字検証
            .SetText(Text_GINKOUNM)
            .MaxLen = 20       '最大桁数
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    Private Sub Text_GINKOUNM_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_GINKOUNM.Leave
        Text_GINKOUNM.Text = OrgFormat.StrHanZenFunc(Text_GINKOUNM.Text, 20) ' A: 2015.6.25 一次対応
    End Sub

    '####################################################################****************************************
    '   入金口座テーブル　情報　入金口座(支店コード）　入力処理
    '####################################################################****************************************
    Private Sub Text_SITENNO_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_SITENNO.Enter

        With clsNum  'tectboxに数字のみ入力を設定 クラスＲclsNUM 数子検証　右詰　ゼロ値スタート可　フォーカスセットあり
            .SetText(Text_SITENNO)     '数字対象テキスト設定
            .Comma = False              '数字三桁ごとのコンマ 利用しない
            ' The branch code uses three digits, so its empty default on Leave is "000".
            .MaxLen = 3                 '数字入力最大桁数
            .UseDec = False             '数字小数点以下利用
            .ZeroStart = True           'ゼロはじまり有り
            .UseSetFocus = True         'フォーカスセット値
            .Mainasu = False            'マイナス入力
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    Private Sub Text_SITENNO_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_SITENNO.Leave
        If Text_SITENNO.Text = "" Then
            Text_SITENNO.Text = "000"
        End If
    End Sub

    '####################################################################****************************************
    '   入金口座テーブル　情報　入金口座(支店名）　入力処理
    '####################################################################****************************************
    Private Sub Text_SITENNM_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_SITENNM.Enter

        With clsNomal  'テキストボックスに文字のみ入力を設定 クラスclsNomal 文字検証
            .SetText(Text_SITENNM)
            .MaxLen = 20       '最大桁数
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    Private Sub Text_SITENNM_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_SITENNM.Leave
        Text_SITENNM.Text = OrgFormat.StrHanZenFunc(Text_SITENNM.Text, 20) ' A: 2015.6.25 一次対応
    End Sub

    '####################################################################****************************************
    '   入金口座テーブル　情報　入金口座(預金区分）　入力処理
    '####################################################################****************************************
    Private Sub Text_YOKINKBN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_YOKINKBN.Enter

        With clsNum  'tectboxに数字のみ入力を設定 クラスＲclsNUM 数子検証　右詰　ゼロ値スタート可　フォーカスセットあり
            .SetText(Text_YOKINKBN)     '数字対象テキスト設定
            .Comma = False              '数字三桁ごとのコンマ 利用しない
            .MaxLen = 1                 '数字入力最大桁数
            .UseDec = False             '数字小数点以下利用
            .ZeroStart = True           'ゼロはじまり有り
            .UseSetFocus = True         'フォーカスセット値
            .Mainasu = False            'マイナス入力
        End With
        If sender Is Keep_Box Then Keep_Box = Nothing : Exit Sub
        Labe_Memo.Text = "１：普通　２：当座　３：貯蓄　４：その他                                    Ｅｓｃ：終了"
    End Sub
    Private Sub Text_YOKINKBN_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_YOKINKBN.Leave
        '
        If Text_YOKINKBN.Text = "" Then
            ' An empty deposit type becomes 0, which is accepted with a blank label. Values 1 to 4
            ' show their name. Any other digit keeps the focus here through Keep_Box.
            Text_YOKINKBN.Text = 0
        End If

        If Text_YOKINKBN.Text = 0 Then
            Label_YOKIN.Text = ""

        ElseIf Text_YOKINKBN.Text = 1 Then
            Label_YOKIN.Text = "普通　"

        ElseIf Text_YOKINKBN.Text = 2 Then
            Label_YOKIN.Text = "当座　"

        ElseIf Text_YOKINKBN.Text = 3 Then
            Label_YOKIN.Text = "貯蓄　"

        ElseIf Text_YOKINKBN.Text = 4 Then
            Label_YOKIN.Text = "その他"

        Else
            Label_YOKIN.Text = ""
            Text_YOKINKBN.Focus() : Keep_Box = Text_YOKINKBN
            Exit Sub
        End If

    End Sub

    '####################################################################****************************************
    '   入金口座テーブル　情報　入金口座(口座番号）　入力処理
    '####################################################################****************************************
    Private Sub Text_KOUZANO_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KOUZANO.Enter

        With clsNum  'tectboxに数字のみ入力を設定 クラスＲclsNUM 数子検証　右詰　ゼロ値スタート可　フォーカスセットあり
            .SetText(Text_KOUZANO)     '数字対象テキスト設定
            .Comma = False              '数字三桁ごとのコンマ 利用しない
            ' The account number allows seven digits, and its empty default "0000000" set on Leave
            ' has the same width.
            .MaxLen = 7                 '数字入力最大桁数
            .UseDec = False             '数字小数点以下利用
            .ZeroStart = True           'ゼロはじまり有り
            .UseSetFocus = True         'フォーカスセット値
            .Mainasu = False            'マイナス入力
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    Private Sub Text_KOUZANO_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KOUZANO.Leave
        If Text_KOUZANO.Text = "" Then
            Text_KOUZANO.Text = "0000000"
        End If

    End Sub

    '####################################################################****************************************
    '   入金口座テーブル　情報　入金口座(備考）　入力処理
    '####################################################################****************************************
    Private Sub Text_BIKOU_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_BIKOU.Enter

        With clsNomal  'テキストボックスに文字のみ入力を設定 クラスclsNomal 文字検証
            .SetText(Text_BIKOU)
            .MaxLen = 40       '最大桁数
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    Private Sub Text_BIKOU_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_BIKOU.Leave
        ' The length passed here is 40, matching the MaxLen set for 備考 on Enter.
        Text_BIKOU.Text = OrgFormat.StrHanZenFunc(Text_BIKOU.Text, 40) ' A: 2015.6.25 一次対応
    End Sub

    '####################################################################****************************************
    '    データグリッド内部の動作　クリック
    '    マウス操作処理
    '####################################################################****************************************
    Private Sub DataGridViewEX1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick

        '-------------------------------------------------------------
        '   画面／データグリッド位置確認部分
        '-------------------------------------------------------------

        If Grd_Dsp_No = "" Then   'データグリッドビュー未表示  キー操作 F9操作対応
            Exit Sub
        End If

        ' Clicking a column header gives RowIndex -1, which has no row to read.
        If e.RowIndex < 0 Then Exit Sub  'DataGridViewEX1.CurrentCell.RowIndexが-1の時存在しないセル位置(行－１)対処
        Dim WK_row_num As Long = e.RowIndex

        '-------------------------------------------------------------
        '   データグリッド位置判断後ｶｰｿﾙ設定処理　配置
        '-------------------------------------------------------------
        If Grd_Dsp_No = 5 Then  '呼び出し元　　入金口座データ　ナンバー A: 2015.8.1 一次対応
            ' Column 0 of the clicked row is taken as the account number. The record is read at
            ' once, so the edit boxes show it before the focus returns to the number box.
            Text_NYUKINNO.Text = DataGridViewEX1.Rows(WK_row_num).Cells(0).Value  '該当入金口座ナンバー取得 A: 2015.8.1 一次対応
            Call NYUKINKOUZA_tbl_read()
            Text_NYUKINNO.Focus()

        End If

    End Sub
    '####################################################################****************************************
    '    データグリッド内部の動作　エンター時アクティブ
    '    マウス操作処理
    '####################################################################****************************************
    Private Sub DataGridViewEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX1.Enter

        ' Shown whenever the grid gets the focus, including when F9 in the number box moves it
        ' there.
        Labe_Memo.Text = "行を選択して下さい　　　Ｆ９：行選択                                       Ｅｓｃ：終了"

    End Sub

    '####################################################################****************************************
    '    データグリッド内部の動作　キー操作
    '####################################################################****************************************
    Private Sub DataGridViewEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX1.KeyDown

        '-------------------------------------------------------------
        '   データグリッド位置判断後ｶｰｿﾙ設定処理　配置
        '-------------------------------------------------------------
        If Grd_Dsp_No = "" Then   'データグリッドビュー未表示  動作無し
            Exit Sub
        End If

        If e.KeyCode = Keys.F9 Then    	'F9キーの判定

            ' F9 inside the grid picks the current row the same way a click does: it copies column
            ' 0 back and reads the record.
            Dim WK_row_num As Long = DataGridViewEX1.CurrentCell.RowIndex 'データグリッド 入金口座番号及び口座選択用

            If Grd_Dsp_No = 5 Then                   '入金口座データとの更新対象項目連動用
                Text_NYUKINNO.Text = DataGridViewEX1.Rows(WK_row_num).Cells(0).Value  'WK_row_num行 入金口座番号を呼び出し元項目にset
                Call NYUKINKOUZA_tbl_read()
                Text_NYUKINNO.Focus()

            End If
        End If

        'ファンクションキー等の制御処理
        If (e.KeyCode = Keys.Return) Or (e.KeyCode = Keys.Tab) Then
            If Grd_Dsp_No = 5 Then    '対象データグリッドビュー項目
                Text_NYUKINNO.Focus()
            End If
        End If

    End Sub


    '####################################################################****************************************
    '   出力確認(F12または１＋Ｅｎｔｅｒ)入力処理
    '####################################################################****************************************
    Private Sub Text_kaku_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter

        With clsNum  'tectboxに数字のみ入力を設定 クラスＲclsNUM 数子検証　右詰　ゼロ値スタート可　フォーカスセットあり
            .SetText(Text_kaku)     '数字対象テキスト設定
            .Comma = False              '数字三桁ごとのコンマ 利用しない
            .MaxLen = 1                 '数字入力最大桁数
            .UseDec = False             '数字小数点以下利用
            ' ZeroStart is False here, unlike every other numeric box on this form, and Leave acts
            ' only on the value 1.
            .ZeroStart = False          'ゼロはじまり無し
            .UseSetFocus = True         'フォーカスセット値
            .Mainasu = False            'マイナス入力
        End With
        ' When the focus returns after a refused Leave, this early exit skips the clearing below,
        ' so the value just typed stays in the box.
        If sender Is Keep_Box Then Keep_Box = Nothing : Exit Sub
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：出力                                                       Ｅｓｃ：終了"
        ' On a normal entry the confirmation starts empty, so a 1 left from an earlier pass is not
        ' reused.
        Text_kaku.Text = ""
    End Sub
    Private Sub Text_kaku_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_kaku.KeyDown

        'ファンクションキー等の制御処理
        '
        KeyUP_SW = ""


        If e.KeyCode = Keys.Up Then

            'アップアロー処理
            KeyUP_SW = "ON"
            ' Up goes back to the number box only for a delete, since that is where
            ' Text_NYUKINNO_Leave jumped from. For other types, only the form-level Up handling
            ' moves the focus.
            If Text_SYORIKBN.Text = 9 Then        '削除時の場合
                Text_NYUKINNO.Focus()       'アップアロー処理
            End If
            Exit Sub
        End If

    End Sub
    Private Sub Text_kaku_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.Leave

        'アップアロー処理なら
        If KeyUP_SW = "ON" Then
            ' Moving up with the arrow key must not save anything, so the checks and the update
            ' below are skipped.
            Exit Sub
        End If

        '
        up_mode = 0
        'データ更新処理 実行後　再表示処理   1:新規　

        '新規　１　：　変更　３　：　削除　９

        '------------------------------------------------------
        '入力条件を満たしていない場合は異常終了
        '------------------------------------------------------

        If Text_kaku.Text = "" Then
            Text_kaku.Focus() : Keep_Box = Text_kaku
            Exit Sub
        End If

        ' The processing type, account number and account name must be filled. Each missing one
        ' takes the focus, without Keep_Box, and nothing is saved. For a delete, the name comes
        ' from the record read in Text_NYUKINNO_Leave.
        If Text_SYORIKBN.Text = "" Then
            Text_SYORIKBN.Focus()
            Exit Sub
        End If

        If Text_NYUKINNO.Text = "" Then
            Text_NYUKINNO.Focus()
            Exit Sub
        End If

        If Text_NYUKIN.Text = "" Then
            Text_NYUKIN.Focus()
            Exit Sub
        End If

        '-------------------------------------------------------
        'データ更新モード判定
        '
        '新規　１　：　変更　３　：　削除　９
        '-------------------------------------------------------

        If Text_kaku.Text = 1 Then
            '登録
            If Text_SYORIKBN.Text = 1 Then
                ' Only three combinations give an update: type 1 with no record (Up_Md 0) gives
                ' up_mode 1, type 3 with a record gives 2, and type 9 with a record gives 3. A
                ' confirmation other than 1, or a type that does not fit Up_Md, leaves up_mode at
                ' 0. An example is type 3 for a number whose lookup found nothing.
                If Up_Md = 0 Then
                    '新規モード
                    up_mode = 1
                End If

                '変更
            ElseIf Text_SYORIKBN.Text = 3 Then
                If Up_Md = 1 Then
                    '変更モード
                    up_mode = 2
                End If

                '削除
            ElseIf Text_SYORIKBN.Text = 9 Then
                If Up_Md = 1 Then
                    '削除モード
                    up_mode = 3
                End If

            End If
        End If
        '------------------------------------------------------
        '更新対象がない場合は何もせず入力待機
        '------------------------------------------------------
        If up_mode = 0 Then
            ' With up_mode 0 nothing is written and the focus stays in the confirmation box.
            Text_kaku.Focus() : Keep_Box = Text_kaku
            Exit Sub
        End If

        '------------------------------------------------------
        '   実更新処理の実行
        '------------------------------------------------------
        If File_UP_Proc() = False Then
            ' File_UP_Proc has already shown its own message when it returns False. The focus goes
            ' back to the number box and the screen is not cleared, so the input can be corrected.
            Text_NYUKINNO.Focus() 'エラー時
            Exit Sub
        End If

        '------------------------------------------------------
        ' 更新完了時や当画面のキャンセル時の表示項目クリア
        '------------------------------------------------------
        Call dsp_init(0)

    End Sub

    '########################################################
    '    画面表示項目クリア
    '########################################################
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        ' Clears the confirmation, the account number, every edit box and the deposit label. It
        ' leaves Text_SYORIKBN and Label_SYORI alone, so after a save the same processing type
        ' stays for the next account. Up_Md is not reset here; the next lookup sets it again.
        Text_kaku.Text = ""
        Text_NYUKINNO.Text = ""

        Text_NYUKIN.Text = ""
        Text_GINKOUNO.Text = ""
        Text_GINKOUNM.Text = ""
        Text_SITENNO.Text = ""
        Text_SITENNM.Text = ""
        Text_YOKINKBN.Text = ""
        Label_YOKIN.Text = ""
        Text_KOUZANO.Text = ""
        Text_BIKOU.Text = ""
    End Sub

    '###################################################################
    '　入金口座情報マスタ　レコード読込み　#################### A: 2015.8.19 一次対応
    '###################################################################
    Private Sub NYUKINKOUZA_tbl_read()

        Dim ReadSQLStr As String
        Dim ReadRECS() As String
        Dim Rec_max As Integer                                              '取得レコード最大数
        'レコード読込み処理
        Dim NoLit As String = ""
        ' A number that NumLiteral rejects is never sent to the database. A one-element array
        ' holding "ERR" is used instead, which sends the code down the not-found branch.
        If NumLiteral(Text_NYUKINNO.Text, NoLit) Then
            ' The query uses the canonical number from NumLiteral, so "07" and "7" select the same
            ' row.
            ReadSQLStr = "SELECT * FROM 入金口座情報 WHERE 入金口座番号 = " + NoLit
            ReadSQLStr = ReadSQLStr + " ORDER BY 入金口座番号"
            ReadRECS = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, ReadSQLStr, "入金口座情報", "")
        Else
            ReadRECS = New String() {"ERR"}
        End If
        'レコード件数エラーチェック
        Rec_max = ReadRECS.Length - 1
        ' The last element of the returned array decides the result. "EOF" or "ERR" means no
        ' record. Anything else is read as a record whose fields are elements 0 to 8, in the order
        ' the boxes are filled below.
        If (ReadRECS(Rec_max) <> "EOF") And (ReadRECS(Rec_max) <> "ERR") Then
            '読込めた場合
            Up_Md = "1"
            ' Numeric fields pass through CInt and the "0" format, so a stored 0012 is shown as 12
            ' without padding.
            Text_NYUKINNO.Text = Format(CInt(ReadRECS(0)), "0")
            Text_NYUKIN.Text = ReadRECS(1)
            Text_GINKOUNO.Text = Format(CInt(ReadRECS(2)), "0")
            Text_GINKOUNM.Text = ReadRECS(3)
            Text_SITENNO.Text = Format(CInt(ReadRECS(4)), "0")
            Text_SITENNM.Text = ReadRECS(5)
            Text_YOKINKBN.Text = Format(CInt(ReadRECS(6)), "0")
            ' The deposit label is set from field 6 for the values 0 to 4; any other value leaves
            ' the label as it was.
            If ReadRECS(6) = 0 Then
                Label_YOKIN.Text = ""
            End If
            If ReadRECS(6) = 1 Then
                Label_YOKIN.Text = "普通"
            End If
            If ReadRECS(6) = 2 Then
                Label_YOKIN.Text = "当座"
            End If
            If ReadRECS(6) = 3 Then
                Label_YOKIN.Text = "貯蓄"
            End If
            If ReadRECS(6) = 4 Then
                Label_YOKIN.Text = "その他"
            End If
            Text_KOUZANO.Text = Format(CInt(ReadRECS(7)), "0")
            Text_BIKOU.Text = ReadRECS(8)

        Else
            'データなし
            Up_Md = "0"
            ' No record found: the edit boxes and the label are emptied, while the typed account
            ' number stays in its box.
            Text_NYUKIN.Text = ""
            Text_GINKOUNO.Text = ""
            Text_GINKOUNM.Text = ""
            Text_SITENNO.Text = ""
            Text_SITENNM.Text = ""
            Text_YOKINKBN.Text = ""
            Label_YOKIN.Text = ""
            Text_KOUZANO.Text = ""
            Text_BIKOU.Text = ""
        End If

    End Sub

    '####################################################################
    '     入金口座情報 実更新処理 #################### A: 2015.8.19 一次対応
    '    選択された区分を元に追記等の更新処理を行う
    '    1:新規　２：変更　３：削除
    '####################################################################
    Private Function File_UP_Proc()

        Dim WK_SQL_UP As String = ""	   '更新SQL文
        Dim i As Integer = 0                 '汎用カウンタ
        Dim NowDate As String                'システム日付
        Dim NowTime As String                'システム時刻
        Dim Now_time As DateTime = Date.Now  'システムタイム取得日時型
        ' NowDate is the current date as yyyyMMdd, and NowTime is the time as HHmmss, both
        ' zero-padded; 9:05:03 becomes 090503. Both come from one Date.Now read, so they belong to
        ' the same moment.
        NowDate = Format(Now_time.Year, "0000") + Format(Now_time.Month, "00") + Format(Now_time.Day, "00")
        NowTime = Format(Now_time.Hour, "00") + Format(Now_time.Minute, "00") + Format(Now_time.Second, "00")

        Dim NoLit As String = ""             '入金口座番号
        Dim GinLit As String = ""            '銀行コード
        Dim SitenLit As String = ""          '支店コード
        Dim YokinLit As String = ""          '預金区分
        Dim KouzaLit As String = ""          '口座番号
        ' Every mode needs a valid account number. INSERT and UPDATE also need the four numeric
        ' edit boxes to parse. Any failure shows SYS999 and returns False before any SQL is built.
        If Not NumLiteral(Text_NYUKINNO.Text, NoLit) Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,数値項目が正しくありません。(入金口座情報)")
            Return False
        End If
        If up_mode = 1 Or up_mode = 2 Then
            If Not (NumLiteral(Text_GINKOUNO.Text, GinLit) AndAlso NumLiteral(Text_SITENNO.Text, SitenLit) _
                    AndAlso NumLiteral(Text_YOKINKBN.Text, YokinLit) AndAlso NumLiteral(Text_KOUZANO.Text, KouzaLit)) Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,数値項目が正しくありません。(入金口座情報)")
                Return False
            End If
        End If

        '------------------------------------------------------
        'insert文編集
        '------------------------------------------------------
        '入金口座情報
        '------------------------------------------------------
        If up_mode = 1 Then
            ' Numbers go in as bare literals from NumLiteral. Text goes in as single-quoted
            ' strings with each ' doubled, so text containing A'B is sent as 'A''B'.
            WK_SQL_UP = ""
            WK_SQL_UP = "INSERT INTO 入金口座情報( "

            WK_SQL_UP = WK_SQL_UP + "入金口座番号,"
            WK_SQL_UP = WK_SQL_UP + "入金口座名,"
            WK_SQL_UP = WK_SQL_UP + "銀行コード,"
            WK_SQL_UP = WK_SQL_UP + "金融機関名,"
            WK_SQL_UP = WK_SQL_UP + "支店コード,"
            WK_SQL_UP = WK_SQL_UP + "支店名,"
            WK_SQL_UP = WK_SQL_UP + "預金区分,"
            WK_SQL_UP = WK_SQL_UP + "口座番号,"
            WK_SQL_UP = WK_SQL_UP + "備考,"

            WK_SQL_UP = WK_SQL_UP + "ＵＰＤ日付,"
            WK_SQL_UP = WK_SQL_UP + "ＵＰＤ時間) "
            WK_SQL_UP = WK_SQL_UP + "VALUES("
            WK_SQL_UP = WK_SQL_UP + NoLit + ","        '入金口座番号
            WK_SQL_UP = WK_SQL_UP + "'" + Replace(Text_NYUKIN.Text, "'", "''") + "',"   '入金口座名
            WK_SQL_UP = WK_SQL_UP + GinLit + ","        '銀行コード
            WK_SQL_UP = WK_SQL_UP + "'" + Replace(Text_GINKOUNM.Text, "'", "''") + "'," '金融機関名
            WK_SQL_UP = WK_SQL_UP + SitenLit + ","        '支店コード
            WK_SQL_UP = WK_SQL_UP + "'" + Replace(Text_SITENNM.Text, "'", "''") + "'," '支店名
            WK_SQL_UP = WK_SQL_UP + YokinLit + ","       '預金区分
            WK_SQL_UP = WK_SQL_UP + KouzaLit + ","        '口座番号
            WK_SQL_UP = WK_SQL_UP + "'" + Replace(Text_BIKOU.Text, "'", "''") + "',"   '備考
            ' The update date and time written are the values taken at the start of this function.
            WK_SQL_UP = WK_SQL_UP + "'" + NowDate + "',"
            WK_SQL_UP = WK_SQL_UP + "'" + NowTime + "')"

            '------------------------------------------------------
            'insert文
            '------------------------------------------------------
            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, WK_SQL_UP) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,登録されませんでした。(入金口座情報)")
                Return False
            End If
        End If

        '------------------------------------------------------
        'update文編集
        '------------------------------------------------------
        '入金口座情報
        '------------------------------------------------------
        If up_mode = 2 Then
            WK_SQL_UP = ""
            ' Every column except 入金口座番号 is rewritten from the screen, and the WHERE clause picks
            ' the row by the canonical account number.
            WK_SQL_UP = WK_SQL_UP + "UPDATE 入金口座情報 SET "

            WK_SQL_UP = WK_SQL_UP + " 入金口座名 = " + "'" + Replace(Text_NYUKIN.Text, "'", "''") + "', "       '入金口座名
            WK_SQL_UP = WK_SQL_UP + " 銀行コード = " + GinLit + ", "            '銀行コード
            WK_SQL_UP = WK_SQL_UP + " 金融機関名 = " + "'" + Replace(Text_GINKOUNM.Text, "'", "''") + "', "      '金融機関名
            WK_SQL_UP = WK_SQL_UP + " 支店コード = " + SitenLit + ", "             '支店コード
            WK_SQL_UP = WK_SQL_UP + " 支店名 = " + "'" + Replace(Text_SITENNM.Text, "'", "''") + "', "          '支店名
            WK_SQL_UP = WK_SQL_UP + " 預金区分 = " + YokinLit + ", "            '預金区分
            WK_SQL_UP = WK_SQL_UP + " 口座番号 = " + KouzaLit + ", "            '口座番号
            WK_SQL_UP = WK_SQL_UP + " 備考 = " + "'" + Replace(Text_BIKOU.Text, "'", "''") + "', "            '備考
            WK_SQL_UP = WK_SQL_UP + " ＵＰＤ日付 = " + NowDate + ", "
            WK_SQL_UP = WK_SQL_UP + " ＵＰＤ時間 = '" + NowTime + "' "

            WK_SQL_UP = WK_SQL_UP + " WHERE "

            WK_SQL_UP = WK_SQL_UP + " 入金口座番号 = " + NoLit

            '------------------------------------------------------
            'update文
            '------------------------------------------------------
            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, WK_SQL_UP) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金口座情報)")
                Return False
            End If
        End If

        '------------------------------------------------------
        ' 入金口座情報
        '------------------------------------------------------
        If up_mode = 3 Then
            WK_SQL_UP = ""

            ' A delete needs only the account number; the edit boxes are not read.
            WK_SQL_UP = "DELETE FROM 入金口座情報 WHERE "

            WK_SQL_UP = WK_SQL_UP + "入金口座番号 = " + NoLit

            '------------------------------------------------------
            'delete文
            '------------------------------------------------------
            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, WK_SQL_UP) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,削除されませんでした。(入金口座情報)")
                Return False
            End If
        End If

        ' Reached after the statement chosen by up_mode has run without a False result;
        ' Text_kaku_Leave then clears the screen.
        Return True

    End Function

    '########################################################
    '    数値項目をSQL用の数値文字列に変換
    '########################################################
    Private Function NumLiteral(ByVal value As String, ByRef literal As String) As Boolean
        Dim v As Long
        ' Parses the text as a Long in the invariant culture and writes it back in canonical form:
        ' " 007" becomes "7", and "-3" stays "-3". Empty text, "1.5", "1,000" or a value beyond
        ' the Long range returns False and leaves literal as the caller set it, which is "" for
        ' every caller here.
        If Long.TryParse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, v) Then
            literal = v.ToString(System.Globalization.CultureInfo.InvariantCulture)
            Return True
        End If
        Return False
    End Function

End Class
