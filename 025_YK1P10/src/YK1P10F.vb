Imports GarneNo
Imports GaidoDsp
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

''' <summary>
''' Builds a twelve-month table of rent receipts per property and contract from the database and
''' then prints or previews it as a Crystal report. Load reads the common INI settings and quits the
''' application if any of them is blank. It then reads the system-control and owner records, which
''' supply the default period and the year offset Kei_Seiyy. The user enters a year and month, then
''' a From and To property code, either typed or picked with F9 from a guide list in DataGridViewEX1
''' (Grd_Dsp_No 31 or 32). dsp_Gaido_yatin lays out the grid, Yatin_Gaido_SET fills it, and
''' Grd_Dsp_No becomes 99 once rows exist. Typing 1 or 3 in Text_kaku then copies the grid into the
''' report table through File_Rep_UP_Proc and either prints the report or shows it in the viewer.
''' </summary>
Public Class YK1P10F

    Dim SysErrRog As New ClassErrRog

    Dim Iniset As New ClassIni                '共通ＩＮＩ設定クラス
    Dim clsNomal As New ClassChraTxt          '文字範囲制御
    ''' <summary>
    ''' A single instance serves every numeric box: each Enter handler rebinds it with SetText and
    ''' resets all of its options, so a box's limits apply only while that box has focus.
    ''' </summary>
    Dim clsNum As New ClassNumTxt             '数字範囲制御
    Dim claComb As New ClassComboTxt          'コンボボックス範囲制御
    ''' <summary>
    ''' Used for single-record lookups; the last element of the returned array is checked for "EOF"
    ''' or "ERR" to detect a missing record or an error.
    ''' </summary>
    Dim MstRead As New ClassDbIndxMSTRead     '汎用データベース読込クラス
    ''' <summary>
    ''' Used in Yatin_Gaido_SET as a cursor: DbIndxMltRadeOpenFnc opens the query, and
    ''' DbIndxMltReadFuc then returns one record per call.
    ''' </summary>
    Dim MltRead As New ClassDbIndxMltRade     '汎用データベース読込クラス
    ''' <summary>
    ''' Runs the DELETE that empties the report table before each print or preview.
    ''' </summary>
    Dim MstIO As New ClassDbIndxMSTKou        '汎用データベース更新クラス
    ''' <summary>
    ''' Opened, written row by row and closed in File_Rep_UP_Proc, in that order.
    ''' </summary>
    Dim MltIO As New ClassDbIndxMltKou        '汎用データベース更新クラス
    Dim OrgFormat As New ClassFormat

    Dim OrgMsgBox As New ClassMsgBox          '汎用メッセージクラス
    Dim DspYMDHMS As New ClassDspDateTime     '日付時間表示クラス
    ''' <summary>
    ''' Sets the column headers, widths and header colours of DataGridViewEX1 in dsp_Gaido_yatin.
    ''' </summary>
    Dim DspGridSet As New ClassOrgGridSet     '汎用グリッド設定クラス
    ''' <summary>
    ''' Loads the property list into DataGridViewEX1 when F9 is pressed in either property-code box.
    ''' </summary>
    Dim GaidoSet As New GaidoDsp.GaidoSetProc 'ガイド用Ｄｌｌ
    '
    'データベース用変数
    '
    Dim DB_KBN As String                      'DB区分文字列切り出し用
    Dim DB_SET As String                      'DB接続文字列切り出し用
    ''' <summary>
    ''' Becomes the DatabaseName of the report's first table before the report is printed or
    ''' previewed.
    ''' </summary>
    Dim REP_SET As String                     'レポート用データベース
    ''' <summary>
    ''' Becomes the ServerName in the report connection settings.
    ''' </summary>
    Dim ODBC_NM As String                     'ODBC接続用接続名
    Dim Cont_NM As String                     '接続名
    '
    'システムデータ
    '
    Dim UP_YMD_TIME As DateTime = Date.Now    ' 更新日時
    Dim UP_YMD As String                      '更新年月日
    Dim UP_TIME As String                     '更新時分秒

    ''' <summary>
    ''' Owner record. Element 8 supplies the default start year and month (characters 1-4 and 5-6),
    ''' and element 9 supplies the end year and month. The last element is the read status.
    ''' </summary>
    Dim Ohnar_r() As String                   'オーナー基本情報
    ''' <summary>
    ''' System-control record. Element 17 is the era label shown beside both period fields, and
    ''' element 18 becomes Kei_Seiyy.
    ''' </summary>
    Dim SysCon_r() As String                  'システムコントロール情報

    ''' <summary>
    ''' Grid mode. 31 means a guide pick goes into the From code and 32 into the To code. 99 means
    ''' the detail grid is loaded and may be printed. 0 means the search found nothing, and "" means
    ''' the guide failed to load. Grid clicks and F9 act only in modes 31 and 32.
    ''' </summary>
    Dim Grd_Dsp_No As String                  'グリッド使用中（ガイド）
    ''' <summary>
    ''' Offset between a four-digit year and the two-digit year shown on screen. For example, with
    ''' 2000, year 2025 shows as "25", and "25" is turned back into 2025 by adding it.
    ''' </summary>
    Dim Kei_Seiyy As Integer                  '決算期間
    '
    'iniファイル用
    '
    Dim INI_FILE As String = "COMMON.INI"    ' 共通設定ファイル
    ''' <summary>
    ''' PG_ID and PG_NAME together form the window title set in Load.
    ''' </summary>
    Dim PG_ID As String = "YK1P10"          ' 　画面ID
    Dim PG_NAME As String = "入金実績一覧表"
    Dim Wareki_NM As String                   '和暦名称
    ''' <summary>
    ''' Subtracted from the system year for the status-bar label and from the owner record's year
    ''' for the default entries. Load quits when it is 0 or not numeric.
    ''' </summary>
    Dim Wareki_Sta_yy As Integer              '和歴開始年月日
    ''' <summary>
    ''' Era name followed by the two-digit current year; Timer1_Tick uses it as the prefix of the
    ''' status-bar clock.
    ''' </summary>
    Dim WK_Dsp_AREA As String                 '和暦＋年度表示エリア
    '
    'システム日付取得
    '
    Dim Sys_date As DateTime = Date.Now

    'レポートファイル名
    Dim Rep_CryRep_Dir As String
    ''' <summary>
    ''' Joined to Rep_CryRep_Dir with no separator, so the CRYREP setting must end with a path
    ''' separator.
    ''' </summary>
    Dim Rep_Name As String = "YK1P10P.rpt"
    ''' <summary>
    ''' Loaded from the INI file, but Text_kaku_LostFocus replaces it with 1 (preview) or 3 (print)
    ''' before it is used.
    ''' </summary>
    Dim Rep_Vew_Kbn As String

    ''' <summary>
    ''' Set to "ON" by the form-level KeyDown and cleared on every key press. Text_BukencD_T_Leave
    ''' reads these switches to tell arrow-key or F9 departures apart from Enter, Tab or a click.
    ''' </summary>
    Dim Key_Up_Sw As String
    Dim Key_Dwn_Sw As String
    Dim Key_F9_Sw As String

    ''' <summary>
    ''' KeyPreview makes this handler run before the focused control's own KeyDown, so the switches
    ''' are already set when the control's handlers and any Leave that follows look at them.
    ''' </summary>
    Private Sub YK1P10F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Key_Dwn_Sw = ""
        Key_Up_Sw = ""
        Key_F9_Sw = ""

        ' The grid is excluded so that Enter and the arrow keys keep their normal row navigation
        ' inside it.
        If Me.ActiveControl.Name <> "DataGridViewEX1" Then
            ' F9 does not move focus here; the switch only stops Text_BukencD_T_Leave from
            ' validating when its own F9 handler sends focus to the guide grid.
            If e.KeyCode = Keys.F9 Then Key_F9_Sw = "ON"
            If e.KeyCode = Keys.Enter Then
                If e.Control = False Then
                    ' Not e.Shift makes Enter move forward and Shift+Enter move backward through
                    ' the tab order.
                    Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
                End If
            End If
            ''↓ キーでのフォーカス移動はここで設定
            If e.KeyCode = Keys.Down Then
                If e.Control = False Then
                    Key_Dwn_Sw = "ON"
                    Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
                End If
            End If

            If e.KeyCode = Keys.Up Then
                If e.Control = False Then
                    Key_Up_Sw = "ON"
                    ' Passing e.Shift as the forward flag makes Up move backward and Shift+Up move
                    ' forward, the opposite of Down.
                    Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
                End If
            End If
        End If
        ' Escape ends the whole application from any control, including the grid.
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If

    End Sub
    ''' <summary>
    ''' Marking Enter as handled stops the beep a single-line box would sound, because KeyDown has
    ''' already moved focus.
    ''' </summary>
    Private Sub YK1P10F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ''キーイベント＝エンター
        If e.KeyChar = ControlChars.Cr Then
            ''ビープ音を消す
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the settings, works out the era label, fills the initial values and sets the window
    ''' title; any missing setting ends the application.
    ''' </summary>
    Private Sub YK1P10F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '
        'キープレビュー
        '
        Me.KeyPreview = True
        ' Each setting is read by key and a blank value quits at once, so every key read below
        ' must exist in the common INI. Exit Sub is needed because Application.Exit does not stop
        ' the rest of this handler.
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        If DB_KBN = "" Then Application.Exit() : Exit Sub
        DB_SET = Iniset.ComminiRard("DB_SET")
        If DB_SET = "" Then Application.Exit() : Exit Sub
        ODBC_NM = Iniset.ComminiRard("ODBC_NM")
        If ODBC_NM = "" Then Application.Exit() : Exit Sub
        REP_SET = Iniset.ComminiRard("RPT_DB")
        If REP_SET = "" Then Application.Exit() : Exit Sub

        Rep_CryRep_Dir = Iniset.ComminiRard("CRYREP")
        If Rep_CryRep_Dir = "" Then Application.Exit() : Exit Sub
        Rep_Vew_Kbn = Iniset.ComminiRard("PRNVEW")
        If Rep_Vew_Kbn = "" Then Application.Exit() : Exit Sub

        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then Application.Exit() : Exit Sub
        ' Val returns 0 for text that is not a number, so a non-numeric start year also quits.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then Application.Exit() : Exit Sub
        ' The field first holds the year difference as text; the next line formats it to two
        ' digits after the era name. For example, a system year of 2025 with a start year of 2000
        ' gives the name followed by "25".
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")

        ' Must run after the settings above, because its reads use DB_KBN and DB_SET.
        Call dsp_init(0)  '初期データセット

        '
        'タイトル表示
        '
        Me.Text = PG_ID & "[" & PG_NAME & "] "


    End Sub

    ''' <summary>
    ''' Mid from position 5 drops the first four characters of the date-time text and puts the era
    ''' label and two-digit year in their place.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '現在日と時間表示
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) & "     "

    End Sub

    '年度 テキストBOXへフォーカスが行った場合
    Private Sub Text_YY_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_YY.Enter

        '範囲クラステキスト
        Call clsNum.SetText(Text_YY)
        ' Two digits with no sign or decimal point, matching the "00" format used whenever this
        ' box is filled.
        clsNum.Comma = False    ',区切り
        clsNum.MaxLen = 2       '最大入力長
        clsNum.UseDec = False   '小数点有効にするかどうか
        clsNum.ZeroStart = True 'ゼロスタート(true)
        clsNum.UseSetFocus = True 'カーソル位置をリセット
        clsNum.Mainasu = False    'マイナス使用
        ''テキストボックス有効
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
        'レポート表示
        CrystalReportViewer1.Visible = False

    End Sub
    ''' <summary>
    ''' A blank year is refilled from the first four characters of owner element 8 minus
    ''' Wareki_Sta_yy, so the year cannot be left empty.
    ''' </summary>
    Private Sub Text_YY_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY.Leave
        If Text_YY.Text = "" Then
            Text_YY.Text = Format(CDbl(Mid(Ohnar_r(8), 1, 4)) - Wareki_Sta_yy, "00")
        End If
    End Sub


    '月 テキストBOXへフォーカスが行った塲合
    Private Sub Text_MM_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_MM.Enter

        '範囲クラステキスト
        Call clsNum.SetText(Text_MM)
        clsNum.Comma = False    'カンマ
        clsNum.MaxLen = 2       '最大入力長
        clsNum.UseDec = False   '小数点有効にするかどうか
        clsNum.ZeroStart = True
        clsNum.UseSetFocus = True 'カーソル位置をリセット
        clsNum.Mainasu = False    'マイナス使用
        ''テキストボックス有効
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Works out the closing year and month of the twelve-month span (start plus 11 months) and
    ''' shows them in Labe_YY and Labe_MM.
    ''' </summary>
    Private Sub Text_MM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM.Leave
        '12ヶ月後の年月をセットする
        Dim WK_YY As String = ""
        Dim WK_YY_Dat As Date
        Dim WK_YY_Datw As Date
        Dim WK_YYwk As String = ""

        ' A blank month takes characters 5-6 of owner element 8.
        If Text_MM.Text = "" Then
            Text_MM.Text = Mid(Ohnar_r(8), 5, 2)
        End If
        If Text_MM.Text <> "" Then
            ' The year is needed to build the date, so focus goes back to the year box first.
            If Text_YY.Text = "" Then
                Text_YY.Focus()
                Exit Sub
            End If
            ' A month outside 1-12 is cleared and focus stays here, so New Date below never
            ' receives an invalid month.
            If Val(Text_MM.Text) < 1 Or Val(Text_MM.Text) > 12 Then
                Text_MM.Text = ""
                Text_MM.Focus()
                Exit Sub
            End If
            ' Year "25" with Kei_Seiyy 2000 gives "2025". With month "04" the start is the 1st of
            ' April 2025, AddMonths(11) gives March 2026, and the labels become "26" and "03".
            WK_YY = Format(CInt(Text_YY.Text) + Kei_Seiyy, "0000")
            WK_YY_Dat = New Date(WK_YY, Text_MM.Text, 1)
            WK_YY_Datw = WK_YY_Dat.AddMonths(11)
            WK_YYwk = Mid(Format(WK_YY_Datw, "yyyy/MM/dd"), 1, 4)

            Labe_YY.Text = Format(CDbl(Mid(WK_YYwk, 1, 4)) - Kei_Seiyy, "00")
            Labe_MM.Text = Mid(Format(WK_YY_Datw, "yyyy/MM/dd"), 6, 2)
        End If

    End Sub


    '物件コード テキストBOXへフォーカスが行った塲合

    Private Sub Text_BukencD_F_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_BukencD_F.Enter

        '範囲クラステキスト
        Call clsNum.SetText(Text_BukencD_F)
        clsNum.Comma = False    'カンマ
        ' Six digits, matching the "000000" and "999999" defaults that the Leave handlers fill in.
        clsNum.MaxLen = 6       '最大入力長
        clsNum.UseDec = False   '小数点有効にするかどうか
        clsNum.ZeroStart = True '行頭ゼロ
        clsNum.UseSetFocus = True 'カーソル位置をリセット
        clsNum.Mainasu = False    'マイナス使用
        ''テキストボックス有効
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
        ' dsp_init turns these tab stops off. They are turned back on once the code boxes are
        ' reached, so Shift+Tab can then return to the year and month.
        Text_YY.TabStop = True : Text_MM.TabStop = True

    End Sub
    ''' <summary>
    ''' F9 fills the grid with the property guide. On success Grd_Dsp_No becomes 31, so the next
    ''' grid click or F9 copies the chosen code into this box.
    ''' </summary>
    Private Sub Text_BukencD_F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukencD_F.KeyDown
        Dim SQL As String = ""

        If e.KeyCode = Keys.F9 Then
            'レポート表示
            CrystalReportViewer1.Visible = False
            GaidoSet.Gaido_Set(DataGridViewEX1, 3)  '0=なし 1=ヘッダー灰色 2=ソート用
            ' Only properties whose deletion date field is "00000000" are listed, ordered by
            ' property code and lending class.
            SQL = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            SQL = SQL & " ORDER BY 物件コード,貸付区分"
            ' When loading fails, the mode is cleared so grid clicks are ignored, and focus stays
            ' in the box.
            If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX1, DB_KBN, DB_SET, SQL) = True Then
                Grd_Dsp_No = 31
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_BukencD_F.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' A blank From code becomes "000000", the lowest code.
    ''' </summary>
    Private Sub Text_BukencD_F_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_F.Leave
        If Text_BukencD_F.Text = "" Then Text_BukencD_F.Text = "000000"
    End Sub

    '物件コード テキストBOXへフォーカスが行った塲合

    Private Sub Text_BukencD_T_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_BukencD_T.Enter

        '範囲クラステキスト
        Call clsNum.SetText(Text_BukencD_T)
        clsNum.Comma = False    'カンマ
        clsNum.MaxLen = 6       '最大入力長
        clsNum.UseDec = False   '小数点有効にするかどうか
        clsNum.ZeroStart = True '
        clsNum.UseSetFocus = True 'カーソル位置をリセット
        clsNum.Mainasu = False    'マイナス使用
        ''テキストボックス有効
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Same guide as the From box, but mode 32 makes a pick fill the To code and then build the
    ''' detail grid at once.
    ''' </summary>
    Private Sub Text_BukencD_T_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukencD_T.KeyDown
        Dim SQL As String = ""

        If e.KeyCode = Keys.F9 Then
            'レポート表示
            CrystalReportViewer1.Visible = False
            GaidoSet.Gaido_Set(DataGridViewEX1, 3)  '0=なし 1=ヘッダー灰色 2=ソート用
            SQL = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            SQL = SQL & " ORDER BY 物件コード,貸付区分"
            If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX1, DB_KBN, DB_SET, SQL) = True Then
                Grd_Dsp_No = 32
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_BukencD_T.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Leaving the To box by Enter, Tab or a click builds the detail grid for the chosen period and
    ''' code range.
    ''' </summary>
    Private Sub Text_BukencD_T_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_T.Leave
        ' Arrow keys and F9 skip all checks, so moving through the fields or opening the guide
        ' does not trigger a search.
        If Key_Dwn_Sw = "ON" Or Key_Up_Sw = "ON" Or Key_F9_Sw = "ON" Then Exit Sub

        ' A blank To code becomes "999999". The comparison that follows is on text, so it matches
        ' numeric order only when both codes have the same number of digits, for example "000120"
        ' < "000300".
        If Text_BukencD_T.Text = "" Then Text_BukencD_T.Text = "999999"
        '物件コードFromが大きい場合のチェック
        If Text_BukencD_T.Text < Text_BukencD_F.Text Then
            Text_BukencD_T.Focus()
            Exit Sub
        End If
        If Text_BukencD_F.Text <> "" And Text_BukencD_T.Text <> "" Then
            If Text_BukencD_F.Text > Text_BukencD_T.Text Then
                Text_BukencD_T.Text = ""
                Text_BukencD_T.Focus()
                Exit Sub
            End If
            ' The layout must come first: Yatin_Gaido_SET writes cells by column index into the
            ' twenty columns that dsp_Gaido_yatin creates.
            Call dsp_Gaido_yatin()
            Call Yatin_Gaido_SET()
            ' RowCount is 0 only when the data query returned nothing or failed, because otherwise
            ' a total row is always added. Mode 0 then blocks printing in Text_kaku_LostFocus.
            If DataGridViewEX1.RowCount = 0 Then
                Grd_Dsp_No = 0
                OrgMsgBox.MsgBoxSetFunc("SYS997", "該当条件のデータは存在しません。")
                Text_BukencD_T.Text = ""
                Text_BukencD_T.Focus()
            Else
                ' 99 is the only mode in which Text_kaku_LostFocus will write and print the
                ' report.
                Grd_Dsp_No = 99
            End If
        End If

    End Sub

    '確認 テキストBOXへフォーカスが行った場合

    Private Sub Text_kaku_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter

        '範囲クラステキスト
        Call clsNum.SetText(Text_kaku)
        clsNum.Comma = False    'カンマ
        ' A single digit: 1 prints and 3 previews; any other value does nothing.
        clsNum.MaxLen = 1       '最大入力長
        clsNum.UseDec = False   '小数点有効にするかどうか
        clsNum.ZeroStart = False '行頭ゼロ
        clsNum.UseSetFocus = True 'カーソル位置をリセット
        clsNum.Mainasu = False    'マイナス使用

        ''テキストボックス有効
        Text_kaku.Text = ""
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：印刷　　　３＋Ｅｎｔｅｒ：レポートプレビュー                 Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Acts when focus leaves the confirm box. Only "1" or "3" continue; the handler rewrites the
    ''' report table from the grid, then prints or previews.
    ''' </summary>
    Private Sub Text_kaku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus
        Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim TL As CrystalDecisions.Shared.TableLogOnInfo = New CrystalDecisions.Shared.TableLogOnInfo
        Dim conInfo2 As New CrystalDecisions.Shared.ConnectionInfo

        Select Case Text_kaku.Text

            Case "1"

            Case "3"

            ' Any other entry, blank included, just hides the viewer.
            Case Else
                CrystalReportViewer1.Visible = False
                Exit Sub

        End Select

        ' The defaults are applied again in case the code boxes were cleared after the grid was
        ' built.
        If Text_BukencD_F.Text = "" Then Text_BukencD_F.Text = "000000"
        If Text_BukencD_T.Text = "" Then Text_BukencD_T.Text = "999999"
        ' These only move focus to an empty year or month; they do not stop the steps below.
        If Text_YY.Text = "" Then Text_YY.Focus()
        If Text_MM.Text = "" Then Text_MM.Focus()

        ' Printing needs a loaded detail grid. Otherwise focus returns here, and Text_kaku_Enter
        ' then clears the entry.
        If Grd_Dsp_No <> "99" Then
            Text_kaku.Focus()
            Exit Sub
        Else
            If Text_BukencD_F.Text > Text_BukencD_T.Text Then
                Text_BukencD_T.Text = ""
                Call Text_BukencD_T.Focus()
                Exit Sub
            End If

            ' The report table is rebuilt from the grid before the report is loaded, so the report
            ' shows exactly the rows on screen. If that fails, nothing is printed.
            If File_Rep_UP_Proc() = False Then Call Text_kaku.Focus() : Exit Sub
            ' The INI value is replaced here: 3 becomes preview mode 1, and 1 becomes print mode
            ' 3.
            If Text_kaku.Text = "3" Then
                'レポート表示
                Rep_Vew_Kbn = 1

            Else
                'レポート印刷
                Rep_Vew_Kbn = 3
            End If
            If Rep_Vew_Kbn = 1 Then
                'レポート表示
                CrystalReportViewer1.Visible = True

                ' The preview and print branches load and connect the report in the same way; they
                ' differ only in the output step.
                rpt.Load(Rep_CryRep_Dir + Rep_Name)
                ' Database, server, and a blank user ID and password are set on the connection
                ' data of the first report table, then applied with ApplyLogOnInfo. Only table 0
                ' is set up.
                TL = rpt.Database.Tables.Item(0).LogOnInfo
                conInfo2 = rpt.Database.Tables.Item(0).LogOnInfo.ConnectionInfo
                With conInfo2
                    .DatabaseName = REP_SET : .ServerName = ODBC_NM : .UserID = ""
                    .Password = ""
                End With
                rpt.Database.Tables.Item(0).ApplyLogOnInfo(TL)

                CrystalReportViewer1.Refresh()

                '-----項目用ヘッダー
                '項目１～１２
                rpt.SetParameterValue("項目1", DataGridViewEX1.Columns(4).HeaderText)
                ' Parameters 項目1 to 項目12 take the year/month headers of grid columns 4-15, which
                ' Yatin_Gaido_SET wrote, so the report column titles follow the chosen period.
                rpt.SetParameterValue("項目2", DataGridViewEX1.Columns(5).HeaderText)
                rpt.SetParameterValue("項目3", DataGridViewEX1.Columns(6).HeaderText)
                rpt.SetParameterValue("項目4", DataGridViewEX1.Columns(7).HeaderText)
                rpt.SetParameterValue("項目5", DataGridViewEX1.Columns(8).HeaderText)

                rpt.SetParameterValue("項目6", DataGridViewEX1.Columns(9).HeaderText)
                rpt.SetParameterValue("項目7", DataGridViewEX1.Columns(10).HeaderText)
                rpt.SetParameterValue("項目8", DataGridViewEX1.Columns(11).HeaderText)
                rpt.SetParameterValue("項目9", DataGridViewEX1.Columns(12).HeaderText)
                rpt.SetParameterValue("項目10", DataGridViewEX1.Columns(13).HeaderText)
                rpt.SetParameterValue("項目11", DataGridViewEX1.Columns(14).HeaderText)
                rpt.SetParameterValue("項目12", DataGridViewEX1.Columns(15).HeaderText)

                ' The viewer switches to the new report first, and only then is the previous
                ' document closed and disposed, so the viewer never holds a released report.
                Dim Old_Rpt As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
                CrystalReportViewer1.ReportSource = rpt
                If Old_Rpt IsNot Nothing Then Old_Rpt.Close() : Old_Rpt.Dispose()
                CrystalReportViewer1.Focus()
            Else
                ' Same loading and connection steps as the preview branch, but with no viewer
                ' involved.
                rpt.Load(Rep_CryRep_Dir + Rep_Name)
                TL = rpt.Database.Tables.Item(0).LogOnInfo
                conInfo2 = rpt.Database.Tables.Item(0).LogOnInfo.ConnectionInfo
                With conInfo2
                    .DatabaseName = REP_SET : .ServerName = ODBC_NM : .UserID = ""
                    .Password = ""
                End With
                rpt.Database.Tables.Item(0).ApplyLogOnInfo(TL)

                '-----項目用ヘッダー
                '項目１～１２
                rpt.SetParameterValue("項目1", DataGridViewEX1.Columns(4).HeaderText)
                rpt.SetParameterValue("項目2", DataGridViewEX1.Columns(5).HeaderText)
                rpt.SetParameterValue("項目3", DataGridViewEX1.Columns(6).HeaderText)
                rpt.SetParameterValue("項目4", DataGridViewEX1.Columns(7).HeaderText)
                rpt.SetParameterValue("項目5", DataGridViewEX1.Columns(8).HeaderText)
                rpt.SetParameterValue("項目6", DataGridViewEX1.Columns(9).HeaderText)
                rpt.SetParameterValue("項目7", DataGridViewEX1.Columns(10).HeaderText)
                rpt.SetParameterValue("項目8", DataGridViewEX1.Columns(11).HeaderText)
                rpt.SetParameterValue("項目9", DataGridViewEX1.Columns(12).HeaderText)
                rpt.SetParameterValue("項目10", DataGridViewEX1.Columns(13).HeaderText)
                rpt.SetParameterValue("項目11", DataGridViewEX1.Columns(14).HeaderText)
                rpt.SetParameterValue("項目12", DataGridViewEX1.Columns(15).HeaderText)

                ' One copy, not collated; a start and end page of 0 prints every page.
                rpt.PrintToPrinter(1, False, 0, 0)
                ' No viewer keeps this document, so it is closed and disposed straight after
                ' printing.
                rpt.Close()
                rpt.Dispose()

            End If

        End If

    End Sub
    ''' <summary>
    ''' A click in the guide grid picks a property code, the same as F9 in DataGridViewEX1_KeyDown.
    ''' </summary>
    Private Sub DataGridViewEX1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick
        '対象外は終了
        If Grd_Dsp_No = "" Then Exit Sub
        ' A header click gives a RowIndex of -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim xRow As Long = e.RowIndex
        '物件名称部検索用 
        If Grd_Dsp_No = 31 Then
            ' Mode 31 copies column 0 of the clicked guide row into the From code and moves on to
            ' the To box.
            Text_BukencD_F.Text = DataGridViewEX1.Rows(xRow).Cells(0).Value
            Text_BukencD_T.Focus()
        End If
        '物件名称部検索用 
        If Grd_Dsp_No = 32 Then
            ' Mode 32 fills the To code, checks the range, then rebuilds the grid as a detail
            ' list, replacing the guide rows.
            Text_BukencD_T.Text = DataGridViewEX1.Rows(xRow).Cells(0).Value
            If Text_BukencD_F.Text > Text_BukencD_T.Text Then
                Text_BukencD_T.Text = ""
                Call Text_BukencD_T.Focus()
                Exit Sub
            End If
            'レポート表示
            CrystalReportViewer1.Visible = False
            ' Same order as Text_BukencD_T_Leave: layout, then data, then a check for an empty
            ' result. Focus goes to the confirm box only when rows were found.
            Call dsp_Gaido_yatin()
            Call Yatin_Gaido_SET()
            If DataGridViewEX1.RowCount = 0 Then
                Grd_Dsp_No = 0
                OrgMsgBox.MsgBoxSetFunc("SYS997", "該当条件のデータは存在しません。")
                Text_BukencD_T.Focus()
            Else
                Grd_Dsp_No = 99
                Text_kaku.Focus()
            End If
        End If

    End Sub
    Private Sub DataGridViewEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX1.Enter
        Labe_Memo.Text = "行を選択して下さい。　　　Ｆ９：行選択                                      Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' F9 picks the current row in the same way as a click. Enter or Tab returns to the code box
    ''' that opened the guide without picking anything.
    ''' </summary>
    Private Sub DataGridViewEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX1.KeyDown
        Dim xRow As Long
        '対象外は終了
        If Grd_Dsp_No = "" Then Exit Sub

        If e.KeyCode = Keys.F9 Then
            xRow = DataGridViewEX1.CurrentCell.RowIndex
            '物件名称部検索用 
            If Grd_Dsp_No = 31 Then
                ' Mode 31 leaves straight away so the Enter/Tab check below does not run after a
                ' pick.
                Text_BukencD_F.Text = DataGridViewEX1.Rows(xRow).Cells(0).Value
                Text_BukencD_T.Focus()
                Exit Sub
            End If
            '物件名称部検索用 
            If Grd_Dsp_No = 32 Then
                Text_BukencD_T.Text = DataGridViewEX1.Rows(xRow).Cells(0).Value
                If Text_BukencD_F.Text > Text_BukencD_T.Text Then
                    Text_BukencD_T.Text = ""
                    Text_BukencD_T.Focus()
                    Exit Sub
                End If
                'レポート表示
                CrystalReportViewer1.Visible = False
                ' After a successful mode 32 pick the mode becomes 99, so the Enter/Tab block
                ' below no longer moves focus back to the To box.
                Call dsp_Gaido_yatin()
                Call Yatin_Gaido_SET()

                If DataGridViewEX1.RowCount = 0 Then
                    Grd_Dsp_No = 0
                    OrgMsgBox.MsgBoxSetFunc("SYS997", "該当条件のデータは存在しません。")
                    Text_BukencD_T.Focus()
                Else
                    Grd_Dsp_No = 99
                    Text_kaku.Focus()
                End If
            End If
        End If


        ' Only modes 31 and 32 act; in mode 99 or 0 these keys keep their normal grid behaviour.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If Grd_Dsp_No = 31 Then
                Text_BukencD_F.Focus()
            End If
            If Grd_Dsp_No = 32 Then
                Text_BukencD_T.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lays out the twenty detail columns: 0-3 descriptive, 4-15 the twelve months, 16 the row
    ''' total, and 17-19 hidden keys for the report table.
    ''' </summary>
    Private Sub dsp_Gaido_yatin()

        Try
            '列数表示
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 0, "物件", 35, 230, "TEXT", "", "000")
            ' Columns 4-15 get blank headers here; Yatin_Gaido_SET later writes the year/month
            ' labels that it also uses to find a record's month column.
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 1, "貸付区分", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 2, "契約№", 35, 100, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 3, "契約者名", 35, 170, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 4, "", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 5, "", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 6, "", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 7, "", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 8, "", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 9, "", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 10, "", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 11, "", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 12, "", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 13, "", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 14, "", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 15, "", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 16, "合　　計", 35, 140, "TEXT", "", "000")
            ' Width 0 and hidden below: property code, lending class and contractor number stay in
            ' the row data for File_Rep_UP_Proc without being shown.
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 17, "物件ＣＤ", 35, 0, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 18, "貸付ＣＤ", 35, 0, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 19, "契約者№", 35, 0, "TEXT", "", "000")
            ' These columns are found by name, not by index.
            DataGridViewEX1.Columns("物件ＣＤ").Visible = False
            DataGridViewEX1.Columns("貸付ＣＤ").Visible = False
            DataGridViewEX1.Columns("契約者№").Visible = False

            DataGridViewEX1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            ' Sets the header background and text colours and the font.
            DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)
            '列名クリックにて自動ソートさせない
            DataGridViewEX1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            ' Sorting is disabled so rows keep the query order and the total row stays last.
            ' File_Rep_UP_Proc and the column totals depend on the total row being last.
            DataGridViewEX1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(10).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(11).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(12).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(13).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(14).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(15).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(16).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(17).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(18).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(19).SortMode = DataGridViewColumnSortMode.NotSortable
            'データに行削除はすべてfalse
            DataGridViewEX1.AllowUserToDeleteRows = False
            '列幅調整
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 0, 0, 2, 25)
            ' One call per column, 0 to 19.
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 1, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 2, 0, 1, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 3, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 4, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 5, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 6, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 7, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 8, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 9, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 10, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 11, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 12, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 13, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 14, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 15, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 16, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 17, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 18, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 19, 0, 0, 25)

            '-----行の背景色を交互に設定する
            DataGridViewEX1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            ' Alternating row colours; the total row is painted yellow afterwards in
            ' Yatin_Gaido_SET.
            DataGridViewEX1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

            '列を固定する()
            DataGridViewEX1.Columns(3).Frozen = True
            ' Freezing up to column 3 keeps property, type, contract number and name in view while
            ' the month columns scroll.
            DataGridViewEX1.Columns(3).DividerWidth = 2

        Catch ex As System.Exception
        End Try

    End Sub
    ''' <summary>
    ''' Fills the detail grid: one row per property, lending class, contract and field-1 group, one
    ''' column per month holding that month's receipts, a row total, and a yellow grand-total row at
    ''' the end.
    ''' </summary>
    Private Sub Yatin_Gaido_SET()

        '日付をセットする
        Dim sql As String = ""
        ' Each record array ends with a status element, "EOF" or "ERR" when no record is
        ' available.
        Dim arr_Stantei() As String
        Dim arr_Stantei_Rec() As String
        Dim WK_YY As String = ""
        Dim WK_Date As Date
        Dim WK_Datew As Date
        Dim WK_Datef As String
        Dim WK_Datet As String
        Dim WK_SeiyyDatw As String
        Dim DBTJYM As String = ""
        Dim dsp_i As Integer = 0
        Dim dsp_int As Integer = 0
        Dim dsp_Reci As Integer = 0
        Dim Set_Reci As Integer = 0
        Dim Rec_Reci As Integer = 0
        Dim WK_Yyyy As String = ""
        Dim WK_Mm As String = ""
        Dim WK_Goukei As Double = 0

        'Break用物件ＣＤ
        Dim Brk_Bukken As String = ""
        ' Break keys: when any of them differs from the current record, a new grid row starts.
        Dim Brk_Kaksion As String = ""
        Dim Brk_Skoku As String = ""
        Dim Reci_Sw As String = ""
        Dim WK_Keiyakusyo As String = ""
        Dim WK_Dsp_Keiyaku As String = ""
        Dim WK_Goukeicnt As Double = 0
        WK_Dsp_Keiyaku = ""

        WK_Keiyakusyo = ""
        ' Year "25" plus Kei_Seiyy 2000 with month "04" gives a start of "20250401". Twelve months
        ' on, less one day, gives an end of "20260331".
        WK_YY = Format(CInt(Text_YY.Text) + Kei_Seiyy, "0000")
        WK_Date = New Date(WK_YY, Text_MM.Text, 1)
        WK_Datef = Format(WK_Date, "yyyyMMdd")
        ' WK_Datew then moves one month at a time to label the twelve month columns.
        WK_Datet = Format(WK_Date.AddMonths(12).AddDays(-1), "yyyyMMdd")
        WK_Datew = WK_Date
        Dim WK_YYwk As String = ""
        ' Columns 4-15 get consecutive "yy/MM" labels, as both header text and name. With the
        ' example above they run from "25/04" to "26/03", so all twelve are distinct.
        For dsp_Reci = 4 To 15
            WK_SeiyyDatw = Mid(Format(WK_Datew, "yyyy/MM/dd"), 6, 2)
            ' Mid on a Date turns it into text using the current culture, and the year is read
            ' from the first four characters of that text.
            WK_YYwk = Format(CDbl(Mid(WK_Datew, 1, 4)) - Kei_Seiyy, "00") & "/" & WK_SeiyyDatw
            DataGridViewEX1.Columns(dsp_Reci).HeaderText = WK_YYwk   '年月表示
            DataGridViewEX1.Columns(dsp_Reci).Name = WK_YYwk   '年月表示
            WK_Datew = WK_Datew.AddMonths(1)
        Next dsp_Reci

        sql = "SELECT * FROM 家賃収入情報 WHERE "
        sql = sql & " 入金日 >= '" & WK_Datef & "' AND "
        sql = sql & " 入金日 <= '" & WK_Datet & "' AND "
        ' Val followed by Format "0" drops leading zeros, so "000120" is compared as the number
        ' 120.
        sql = sql & " 物件コード >= " & Format(Val(Text_BukencD_F.Text), "0") & " AND "
        sql = sql & " 物件コード <= " & Format(Val(Text_BukencD_T.Text), "0")
        ' The sort keeps each group's records together, in payment-date order, which the break
        ' test below relies on.
        sql = sql & " ORDER BY 物件コード,物件区分,貸付区分,契約№,賃貸契約№,更新回数,入金日"

        ' Opens the query. Set_Reci is the index of the status element, and it is reused for every
        ' record fetched later.
        arr_Stantei = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, sql, "家賃収入情報")
        ' No data or an error leaves the grid with no rows and no total row, which the callers
        ' treat as "no data".
        Set_Reci = arr_Stantei.Length - 1

        '対象が存在しない場合
        If arr_Stantei(Set_Reci) = "EOF" Or arr_Stantei(Set_Reci) = "ERR" Then
            DataGridViewEX1.RowCount = dsp_int
            Exit Sub
        End If
        DataGridViewEX1.RowCount = dsp_int

        ' Each pass fetches the next record until the status element reads "EOF" or "ERR".
        Do Until arr_Stantei(Set_Reci) = "EOF" Or arr_Stantei(Set_Reci) = "ERR"
            arr_Stantei = MltRead.DbIndxMltReadFuc(DB_KBN)
            'EOFの場合抜け
            If arr_Stantei(Set_Reci) = "EOF" Or arr_Stantei(Set_Reci) = "ERR" Then Exit Do

            ' Fields 7, 9, 10 and 1 form the break key. Two consecutive records that agree on all
            ' four go into the same row, even when their months differ.
            If Brk_Bukken <> arr_Stantei(7) Or _
               Brk_Kaksion <> arr_Stantei(9) Or _
               Brk_Skoku <> arr_Stantei(10) Or _
               WK_Keiyakusyo <> arr_Stantei(1) Then

                dsp_int = dsp_int + 1 'GRIDの行数加算
                DataGridViewEX1.RowCount = dsp_int  'GRIDに行数セット
                '契約者マスターの読込
                sql = "SELECT * FROM 契約者情報 WHERE 契約者№ = " & arr_Stantei(6)
                ' The contractor is looked up by field 6; on success its name goes to column 3 and
                ' its number, as six digits, to hidden column 19.
                arr_Stantei_Rec = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sql, "契約者情報", "")
                Rec_Reci = arr_Stantei_Rec.Length - 1
                If arr_Stantei_Rec(Rec_Reci) <> "EOF" And arr_Stantei_Rec(Rec_Reci) <> "ERR" Then
                    DataGridViewEX1.Item(3, dsp_int - 1).Value = arr_Stantei_Rec(1)
                    DataGridViewEX1.Item(19, dsp_int - 1).Value = Format(CInt(arr_Stantei_Rec(0)), "000000")
                End If
                ' Contract number shown as six digits in column 2. Property code (six digits) and
                ' lending class (one digit) go to hidden columns 17 and 18 for the report's break
                ' key.
                DataGridViewEX1.Item(2, dsp_int - 1).Value = Format(CInt(arr_Stantei(10)), "000000")
                DataGridViewEX1.Item(17, dsp_int - 1).Value = Format(CInt(arr_Stantei(7)), "000000")
                DataGridViewEX1.Item(18, dsp_int - 1).Value = Format(CInt(arr_Stantei(9)), "0")
                Brk_Bukken = arr_Stantei(7)
                Brk_Kaksion = arr_Stantei(9)
                Brk_Skoku = arr_Stantei(10)
                WK_Keiyakusyo = arr_Stantei(1)
                '物件ヘッダー情報を検索する
                sql = "SELECT * FROM 物件ヘッダー情報 WHERE "
                ' Property header looked up by code, property class (field 8) and lending class
                ' (field 9). Its element 3 becomes the name in column 0, or blank when no header
                ' is found.
                sql = sql & " 物件コード = " & arr_Stantei(7) & " AND "
                sql = sql & " 物件区分 = " & CStr(arr_Stantei(8)) & " AND "
                sql = sql & " 貸付区分 = " & CStr(arr_Stantei(9))
                arr_Stantei_Rec = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sql, "物件ヘッダー情報", "")
                Rec_Reci = arr_Stantei_Rec.Length - 1
                '該当が存在する塲合
                If arr_Stantei_Rec(Rec_Reci) <> "EOF" And arr_Stantei_Rec(Rec_Reci) <> "ERR" Then
                    DataGridViewEX1.Item(0, dsp_int - 1).Value = arr_Stantei_Rec(3)
                Else
                    DataGridViewEX1.Item(0, dsp_int - 1).Value = ""
                End If
                ' Type label: class 1 with lending 1 is 部屋 (room); class 1 with lending 2, or
                ' class 2, is 駐車場 (parking); class 3 is 土地 (land); anything else is blank.
                If arr_Stantei(8) = 1 And arr_Stantei(9) = 1 Then
                    DataGridViewEX1.Item(1, dsp_int - 1).Value = "部屋"
                ElseIf arr_Stantei(8) = 1 And arr_Stantei(9) = 2 Then
                    DataGridViewEX1.Item(1, dsp_int - 1).Value = "駐車場"
                ElseIf arr_Stantei(8) = 2 Then
                    DataGridViewEX1.Item(1, dsp_int - 1).Value = "駐車場"
                ElseIf arr_Stantei(8) = 3 Then
                    DataGridViewEX1.Item(1, dsp_int - 1).Value = "土地"
                Else
                    DataGridViewEX1.Item(1, dsp_int - 1).Value = ""
                End If

                ' All twelve month cells start at "0" so that the CDbl calls in the row total and
                ' the grand total never read an empty cell.
                DataGridViewEX1.Item(4, dsp_int - 1).Value = "0"
                DataGridViewEX1.Item(5, dsp_int - 1).Value = "0"
                DataGridViewEX1.Item(6, dsp_int - 1).Value = "0"
                DataGridViewEX1.Item(7, dsp_int - 1).Value = "0"
                DataGridViewEX1.Item(8, dsp_int - 1).Value = "0"
                DataGridViewEX1.Item(9, dsp_int - 1).Value = "0"
                DataGridViewEX1.Item(10, dsp_int - 1).Value = "0"
                DataGridViewEX1.Item(11, dsp_int - 1).Value = "0"
                DataGridViewEX1.Item(12, dsp_int - 1).Value = "0"
                DataGridViewEX1.Item(13, dsp_int - 1).Value = "0"
                DataGridViewEX1.Item(14, dsp_int - 1).Value = "0"
                DataGridViewEX1.Item(15, dsp_int - 1).Value = "0"

                ' A new row starts with an empty monthly sum and no current month.
                WK_Goukei = 0
                WK_Dsp_Keiyaku = ""
                Reci_Sw = ""

            End If

            'FIXEDセット
            WK_Yyyy = Format(CInt(Mid(arr_Stantei(4), 1, 4) - Kei_Seiyy), "00")
            ' The first four characters of field 4, minus Kei_Seiyy, and characters 5-6 form the
            ' same "yy/MM" label as the headers. For example, "20250415" with 2000 gives "25/04".
            WK_Mm = Format(CInt(Mid(arr_Stantei(4), 5, 2)), "00")
            DBTJYM = WK_Yyyy & "/" & WK_Mm
            ' A change of month restarts the sum, so each month cell receives only that month's
            ' receipts within the row.
            If Reci_Sw <> DBTJYM Then
                Reci_Sw = DBTJYM
                WK_Goukei = 0 : WK_Dsp_Keiyaku = ""
            End If
            ' Records whose field 5 is "11" add nothing; the others add fields 18 and 19. The
            ' current sum is still written out in both cases.
            If arr_Stantei(5) <> "11" Then
                WK_Goukei = WK_Goukei + CDbl(arr_Stantei(18)) + CDbl(arr_Stantei(19))
            End If

            dsp_Reci = 0
            WK_Goukeicnt = 0
            ' The matching month cell is set to the running sum. The row total is rebuilt from all
            ' twelve cells, with CDbl reading back the comma-formatted text. For example, April
            ' 10,000 and May 5,000 give 15,000.
            For dsp_Reci = 4 To 15
                If DataGridViewEX1.Columns(dsp_Reci).HeaderText = DBTJYM Then
                    DataGridViewEX1.Item(dsp_Reci, dsp_int - 1).Value = Format(WK_Goukei, "#,##0")
                End If
                WK_Goukeicnt = WK_Goukeicnt + CDbl(DataGridViewEX1.Item(dsp_Reci, dsp_int - 1).Value)

                DataGridViewEX1.Item(16, dsp_int - 1).Value = Format(WK_Goukeicnt, "#,##0")
            Next dsp_Reci
        Loop
        ''FIXEDセット
        dsp_int = dsp_int + 1 'GRIDの行数加算
        ' The grand-total row is added after all detail rows; its columns 1-3 and 17-19 stay
        ' empty.
        DataGridViewEX1.RowCount = dsp_int  'GRIDに行数セット
        DataGridViewEX1.Item(0, dsp_int - 1).Value = "" & _
                                                    "　　　合　　　　計"

        Dim col As Integer = 4
        Dim WK_Goukeicnt_t As Double = 0
        ' Columns 4-16 are each summed over rows 0 to RowCount-2, that is, every detail row but
        ' not the total row itself, and the result goes into the last row.
        For col = 4 To 16
            WK_Goukeicnt_t = 0
            For dsp_Reci = 0 To DataGridViewEX1.RowCount - 2
                WK_Goukeicnt_t = WK_Goukeicnt_t + CDbl(DataGridViewEX1.Item(col, dsp_Reci).Value)
                DataGridViewEX1.Item(col, DataGridViewEX1.RowCount - 1).Value = Format(WK_Goukeicnt_t, "#,##0")
            Next
        Next

        Dim dsp_wall As Integer = 0
        dsp_wall = DataGridViewEX1.RowCount - 1
        ' Every cell of the total row is painted yellow.
        For dsp_i = 0 To DataGridViewEX1.Rows(dsp_wall).Cells.Count - 1
            DataGridViewEX1.Rows(dsp_wall).Cells(dsp_i).Style.BackColor = Color.Yellow
        Next dsp_i
    End Sub

    ''' <summary>
    ''' Reads both control records and sets the default period and empty code fields. When either
    ''' read fails it returns early, and the read methods have already asked the application to
    ''' exit.
    ''' </summary>
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        '★★システムコントロール情報読込
        Call SysCon_tbl_read()
        ' Both checks are needed because Application.Exit inside the read methods does not stop
        ' this method.
        If SysCon_r(SysCon_r.Length - 1) = "EOF" Or SysCon_r(SysCon_r.Length - 1) = "ERR" Then Exit Sub
        '★★オーナー基本情報読込
        Call Ohnar_tbl_read()
        If Ohnar_r(Ohnar_r.Length - 1) = "EOF" Or Ohnar_r(Ohnar_r.Length - 1) = "ERR" Then Exit Sub

        '年度表示
        Text_YY.Text = Format(CDbl(Mid(Ohnar_r(8), 1, 4)) - Wareki_Sta_yy, "00")
        ' The start year and month come from owner element 8 and the end labels from element 9;
        ' years are shown two-digit after subtracting Wareki_Sta_yy.
        Text_MM.Text = Mid(Ohnar_r(8), 5, 2)
        Labe_YY.Text = Format(CDbl(Mid(Ohnar_r(9), 1, 4)) - Wareki_Sta_yy, "00")
        Labe_MM.Text = Mid(Ohnar_r(9), 5, 2)
        Text_BukencD_F.Text = "" : Text_BukencD_T.Text = "" : Text_kaku.Text = ""

        ' Year and month start out of the tab order; Text_BukencD_F_Enter puts them back.
        Text_YY.TabStop = False : Text_MM.TabStop = False
        'レポート表示
        CrystalReportViewer1.Location = New Point(4, 110)
        ' The viewer is placed and hidden until a preview is asked for.
        CrystalReportViewer1.Visible = False

    End Sub

    Private Sub Ohnar_tbl_read()
        Dim Jsql As String
        Dim xcou As Long
        Jsql = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"
        ' Reads the single owner record with key 1; the text passed last is the message used when
        ' the record is not found.
        Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Jsql, "オーナー基本情報", "オーナー基本情報は存在しません。")
        xcou = Ohnar_r.Length - 1

        If Ohnar_r(xcou) <> "EOF" And Ohnar_r(xcou) <> "ERR" Then

        Else
            ' Without an owner record the period defaults cannot be set, so the application exits.
            Application.Exit()
            Exit Sub
        End If

    End Sub

    Private Sub SysCon_tbl_read()
        Dim Jsql As String
        Dim xcou As Long
        Jsql = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"
        SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Jsql, "システムコントロール情報", "システムコントロール情報は存在しません。")
        xcou = SysCon_r.Length - 1
        ' On success the era label is copied to both period labels, and element 18 becomes
        ' Kei_Seiyy through an implicit string-to-Integer conversion.
        If SysCon_r(xcou) <> "EOF" And SysCon_r(xcou) <> "ERR" Then
            '各タイトル設定
            Labe_NyuRekiNM_F.Text = SysCon_r(17)
            Labe_NyuRekiNM_T.Text = SysCon_r(17)
            '変数セット
            Kei_Seiyy = SysCon_r(18)
        Else
            Application.Exit()
        End If

    End Sub
    ''' <summary>
    ''' Rewrites the report table from the grid and returns True only when the delete, the open,
    ''' every insert and the close all succeed; otherwise it returns False.
    ''' </summary>
    Private Function File_Rep_UP_Proc()

        Dim xcou As Long = 0
        Dim UpCou As Long = 0
        Dim WK_Sql As String = ""
        Dim Hed_Nengap As String = ""
        '
        'タイトル年月用
        Dim WK_Dsp_Tougetsu As String = ""              '開始年月表示
        Dim WK_Dsp_Zengeestu As String = ""             '期間表示

        '-----初期化
        File_Rep_UP_Proc = False
        Hed_Nengap = ""
        ' Index of the last detail row; the grand-total row is left out. For example, three detail
        ' rows plus the total give RowCount 4, UpCou 2, and rows 0-2 are inserted.
        UpCou = DataGridViewEX1.RowCount - 2

        '-----------------Fix削除処理
        WK_Sql = ""
        ' The whole table is emptied on every run, so the report holds only the current grid.
        WK_Sql = WK_Sql & "DELETE FROM 入金実績一覧表"
        ' Any failure here returns before anything is written.
        If MstIO.DbIndxMSTKouFuc(DB_KBN, "RPT_DB", WK_Sql) = False Then
            MsgBox("異常発生,更新されませんでした。")
            Exit Function
        End If
        'データベースOPEN処理
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, "RPT_DB") = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(レポート出力)")
            Exit Function
        End If

        ' The bar runs from 0 to UpCou as rows are inserted.
        ToolStripProgressBar1.Maximum = UpCou
        ToolStripProgressBar1.Visible = True

        '----作成年月日
        Hed_Nengap = Format(CInt(CDbl(Format(UP_YMD_TIME.Year, "0000")) - Kei_Seiyy), "00") & "/" & Format(UP_YMD_TIME.Month, "00") & "/" & _
        Format(UP_YMD_TIME.Day, "00")
        ' Period title in the form era label, start yy年MM月, ～, era label, end yy年MM月, taken from
        ' the boxes and the end labels on screen.
        WK_Dsp_Tougetsu = Labe_NyuRekiNM_F.Text & Text_YY.Text & "年" & Text_MM.Text & "月 ～ "
        WK_Dsp_Zengeestu = WK_Dsp_Tougetsu & Labe_NyuRekiNM_F.Text & Labe_YY.Text & "年" & Labe_MM.Text & "月"

        ' xcou starts at 0 and stops after UpCou, so the total row is never inserted.
        Do Until xcou > UpCou

            ToolStripProgressBar1.Value = xcou
            '対象年月から１２月分をカラムにセットする。
            WK_Sql = ""
            WK_Sql = WK_Sql & "INSERT INTO 入金実績一覧表( "
            WK_Sql = WK_Sql & "物件名称,"
            WK_Sql = WK_Sql & "貸付区分,"
            WK_Sql = WK_Sql & "期間,"
            WK_Sql = WK_Sql & "契約№,"
            WK_Sql = WK_Sql & "契約者№,"
            WK_Sql = WK_Sql & "氏名,"
            WK_Sql = WK_Sql & "1個目,"
            WK_Sql = WK_Sql & "2個目,"
            WK_Sql = WK_Sql & "3個目,"
            WK_Sql = WK_Sql & "4個目,"
            WK_Sql = WK_Sql & "5個目,"
            WK_Sql = WK_Sql & "6個目,"
            WK_Sql = WK_Sql & "7個目,"
            WK_Sql = WK_Sql & "8個目,"
            WK_Sql = WK_Sql & "9個目,"
            WK_Sql = WK_Sql & "10個目,"
            WK_Sql = WK_Sql & "11個目,"
            WK_Sql = WK_Sql & "12個目,"
            WK_Sql = WK_Sql & "合計,"
            WK_Sql = WK_Sql & "物件ＣＤ,"
            WK_Sql = WK_Sql & "貸付区分ＣＤ,"
            WK_Sql = WK_Sql & "ブレーク用,"
            WK_Sql = WK_Sql & "作成日) "
            WK_Sql = WK_Sql & "VALUES("
            ' Text values are put in single quotes straight from the grid cells.
            WK_Sql = WK_Sql + "'" + DataGridViewEX1.Rows(xcou).Cells(0).Value + "',"
            WK_Sql = WK_Sql + "'" + DataGridViewEX1.Rows(xcou).Cells(1).Value + "',"
            ' The period title goes through StrHanZenFunc with a length of 30 before it is stored.
            WK_Sql = WK_Sql & "'" & OrgFormat.StrHanZenFunc(WK_Dsp_Zengeestu, 30) & "',"
            WK_Sql = WK_Sql + "'" + DataGridViewEX1.Rows(xcou).Cells(2).Value + "',"

            ' Contractor number from hidden column 19, followed by the name from column 3.
            WK_Sql = WK_Sql + "'" + DataGridViewEX1.Rows(xcou).Cells(19).Value + "',"

            WK_Sql = WK_Sql + "'" + DataGridViewEX1.Rows(xcou).Cells(3).Value + "',"
            ' CDbl then CStr strips the display commas, so "12,000" is stored as 12000.
            WK_Sql = WK_Sql & "" & CStr(CDbl(DataGridViewEX1.Rows(xcou).Cells(4).Value)) & "," '１個目
            WK_Sql = WK_Sql & "" & CStr(CDbl(DataGridViewEX1.Rows(xcou).Cells(5).Value)) & "," '２個目
            WK_Sql = WK_Sql & "" & CStr(CDbl(DataGridViewEX1.Rows(xcou).Cells(6).Value)) & "," '３個目
            WK_Sql = WK_Sql & "" & CStr(CDbl(DataGridViewEX1.Rows(xcou).Cells(7).Value)) & "," '4個目
            WK_Sql = WK_Sql & "" & CStr(CDbl(DataGridViewEX1.Rows(xcou).Cells(8).Value)) & "," '5個目
            WK_Sql = WK_Sql & "" & CStr(CDbl(DataGridViewEX1.Rows(xcou).Cells(9).Value)) & "," '6個目
            WK_Sql = WK_Sql & "" & CStr(CDbl(DataGridViewEX1.Rows(xcou).Cells(10).Value)) & "," '7個目
            WK_Sql = WK_Sql & "" & CStr(CDbl(DataGridViewEX1.Rows(xcou).Cells(11).Value)) & "," '8個目
            WK_Sql = WK_Sql & "" & CStr(CDbl(DataGridViewEX1.Rows(xcou).Cells(12).Value)) & "," '9個目
            WK_Sql = WK_Sql & "" & CStr(CDbl(DataGridViewEX1.Rows(xcou).Cells(13).Value)) & "," '10個目
            WK_Sql = WK_Sql & "" & CStr(CDbl(DataGridViewEX1.Rows(xcou).Cells(14).Value)) & "," '11個目
            WK_Sql = WK_Sql & "" & CStr(CDbl(DataGridViewEX1.Rows(xcou).Cells(15).Value)) & "," '12個目
            WK_Sql = WK_Sql & "" & CStr(CDbl(DataGridViewEX1.Rows(xcou).Cells(16).Value)) & "," '合計
            WK_Sql = WK_Sql + "'" + DataGridViewEX1.Rows(xcou).Cells(17).Value + "',"
            WK_Sql = WK_Sql + "'" + DataGridViewEX1.Rows(xcou).Cells(18).Value + "',"
            ' Break key: the property code as six digits followed by the lending class as two, so
            ' 120 and 1 give "00012001".
            WK_Sql = WK_Sql & "'" & Format(CDbl(DataGridViewEX1.Rows(xcou).Cells(17).Value), "000000") & "" & Format(CInt(DataGridViewEX1.Rows(xcou).Cells(18).Value), "00") & "',"
            ' Creation date in yy/MM/dd form, with the year reduced by Kei_Seiyy.
            WK_Sql = WK_Sql & "'" & Hed_Nengap & "')"
            '----実績Write
            If MltIO.DbIndxMltKouFuc(DB_KBN, WK_Sql) = False Then
                ' A failed insert hides the progress bar and returns False, so nothing is printed.
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(レポート出力)")
                ToolStripProgressBar1.Visible = False
                Exit Function
            End If
            xcou = xcou + 1
        Loop
        ' A failed close also returns False, so the caller does not load the report.
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Exit Function
        End If
        ToolStripProgressBar1.Visible = False
        File_Rep_UP_Proc = True
        Exit Function


    End Function

End Class
