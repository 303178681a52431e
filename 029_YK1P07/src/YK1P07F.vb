Imports GarneNo

''' <summary>
''' Monthly payment list screen: on load it reads settings through the ini class and loads the
''' control and owner records. The user then enters a year, a month and a property-code range.
''' Leaving the To box, or picking a To code from the F9 guide, fills DataGridViewEX1 with the
''' matching payments and a totals row. Typing 1 or 3 in the confirm box copies the grid rows into
''' the report table, then prints or previews the report. DataGridViewEX1 holds either the property
''' guide or the payment list, and Grd_Dsp_No records which one it currently shows.
''' </summary>
Public Class YK1P07F

    Dim Iniset As New ClassIni                '共通ＩＮＩ設定クラス
    Dim clsNum As New ClassNumTxt             '数字範囲制御
    Dim MstRead As New ClassDbIndxMSTRead     '汎用データベース読込クラス
    Dim MltRead As New ClassDbIndxMltRade     '汎用データベース読込クラス
    Dim MstIO As New ClassDbIndxMSTKou        '汎用データベース更新クラス
    Dim MltIO As New ClassDbIndxMltKou        '汎用データベース更新クラス

    Dim OrgMsgBox As New ClassMsgBox          '汎用メッセージクラス
    Dim DspYMDHMS As New ClassDspDateTime     '日付時間表示クラス
    Dim DspGridSet As New ClassOrgGridSet     '汎用グリッド設定クラス
    Dim GaidoSet As New GaidoDsp.GaidoSetProc 'ガイド用Ｄｌｌ
    '
    'データベース用変数
    '
    Dim DB_KBN As String                      'DB区分文字列切り出し用
    Dim DB_SET As String                      'DB接続文字列切り出し用
    Dim REP_SET As String                     'レポート用データベース
    Dim ODBC_NM As String                     'ODBC接続用接続名
    '
    'システムデータ
    '
    Dim UP_YMD_TIME As DateTime = Date.Now    ' 更新日時

    ''' <summary>
    ''' Owner record fields; characters 1-4 and 5-6 of field 8 supply the default year and month.
    ''' </summary>
    Dim Ohnar_r() As String                   'オーナー基本情報
    ''' <summary>
    ''' Control record fields; field 17 gives the label text and field 18 gives Kei_Seiyy.
    ''' </summary>
    Dim SysCon_r() As String                  'システムコントロール情報

    ''' <summary>
    ''' Grid mode: "" means nothing is selectable, 31 or 32 means the property guide was opened from
    ''' the From or To box, 99 means a payment list is loaded, and 0 means the last search found
    ''' nothing.
    ''' </summary>
    Dim Grd_Dsp_No As String                  'グリッド使用中（ガイド）
    ''' <summary>
    ''' Year offset: it is added to the two-digit year box to build the search date and subtracted
    ''' from four-digit years for display.
    ''' </summary>
    Dim Kei_Seiyy As Integer                  '決算期間
    ''' <summary>
    ''' Built by Nyukin_Gaido_SET from the label text plus the year and month, then written into
    ''' every report row as its payment month.
    ''' </summary>
    Dim WK_Nengetu As String = ""             '表示中の入金年月（レポート用）
    '
    'iniファイル用
    '
    Dim PG_ID As String = "YK1P07"          ' 　画面ID
    Dim PG_NAME As String = "入金一覧表"
    Dim Wareki_NM As String                   '和暦名称
    ''' <summary>
    ''' Subtracted from the current year for the status bar and from the owner record's year for the
    ''' default year box.
    ''' </summary>
    Dim Wareki_Sta_yy As Integer              '和歴開始年月日
    Dim WK_Dsp_AREA As String                 '和暦＋年度表示エリア
    '
    'システム日付取得
    '
    Dim Sys_date As DateTime = Date.Now

    'レポートファイル名
    Dim Rep_CryRep_Dir As String
    ''' <summary>
    ''' Joined directly to Rep_CryRep_Dir with no separator, so the CRYREP setting must end with a
    ''' path separator.
    ''' </summary>
    Dim Rep_Name As String = "YK1P07P.rpt"

    ''' <summary>
    ''' The three flags are cleared on every form KeyDown and set to ON by Down, Up or F9 outside
    ''' the grid; Text_BukencD_T_Leave reads them to skip its checks when focus leaves by those
    ''' keys.
    ''' </summary>
    Dim Key_Up_Sw As String
    Dim Key_Dwn_Sw As String
    Dim Key_F9_Sw As String

    ''' <summary>
    ''' With KeyPreview on, this runs before the focused control sees the key. Outside the grid,
    ''' Enter and Down move focus forward and Up moves it back, and Ctrl turns each of these off.
    ''' Inside the grid the grid handles the keys itself, while Escape exits the application from
    ''' any control.
    ''' </summary>
    Private Sub YK1P07F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Key_Dwn_Sw = ""
        Key_Up_Sw = ""
        Key_F9_Sw = ""

        If Me.ActiveControl.Name <> "DataGridViewEX1" Then
            If e.KeyCode = Keys.F9 Then Key_F9_Sw = "ON"
            If e.KeyCode = Keys.Enter Then
                If e.Control = False Then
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
                    ' Passing e.Shift as the direction makes plain Up move backward and Shift+Up
                    ' move forward.
                    Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
                End If
            End If
        End If
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If

    End Sub
    ''' <summary>
    ''' Handling the carriage return stops the beep that Enter gives in a single-line box; KeyDown
    ''' does the actual focus move.
    ''' </summary>
    Private Sub YK1P07F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ''キーイベント＝エンター
        If e.KeyChar = ControlChars.Cr Then
            ''ビープ音を消す
            e.Handled = True
        End If
    End Sub

    Private Sub YK1P07F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '
        'キープレビュー
        '
        Me.KeyPreview = True
        ' Every setting is required: an empty value exits the application. Exit Sub is still
        ' needed because Application.Exit does not stop this handler.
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

        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then Application.Exit() : Exit Sub
        ' Val turns a non-numeric setting into 0, so it exits the same way as an explicit 0.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then Application.Exit() : Exit Sub
        ' Example: current year 2024 and start value 2018 give 6, which is then shown as the era
        ' name followed by "06".
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")

        ' dsp_init needs DB_KBN and DB_SET from above, and Wareki_Sta_yy for the default year.
        Call dsp_init()  '初期データセット

        '
        'タイトル表示
        '
        Me.Text = PG_ID & "[" & PG_NAME & "] "

    End Sub

    ''' <summary>
    ''' Drops the first four characters of the date-time text and puts the era display in their
    ''' place; the text is rebuilt on every tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '現在日と時間表示
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) & "     "

    End Sub

    '年度 テキストBOXへフォーカスが行った場合
    Private Sub Text_YY_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_YY.Enter

        '範囲クラステキスト
        Call clsNum.SetText(Text_YY)
        ' One clsNum instance serves every numeric box, so each Enter handler rebinds it and
        ' resets all of its options. Skipping one option would leave the previous box's setting in
        ' force.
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
    ''' A blank year falls back to the owner record's year minus Wareki_Sta_yy, e.g. 2024 - 2018
    ''' gives "06".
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
    ''' A blank month takes characters 5-6 of owner field 8, and a blank year sends focus back to
    ''' the year box. A month outside 1 to 12 is cleared and refocused.
    ''' </summary>
    Private Sub Text_MM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM.Leave

        If Text_MM.Text = "" Then
            Text_MM.Text = Mid(Ohnar_r(8), 5, 2)
        End If
        If Text_YY.Text = "" Then
            Text_YY.Focus()
            Exit Sub
        End If
        If Val(Text_MM.Text) < 1 Or Val(Text_MM.Text) > 12 Then
            Text_MM.Text = ""
            Text_MM.Focus()
        End If

    End Sub

    '物件コード テキストBOXへフォーカスが行った塲合

    Private Sub Text_BukencD_F_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_BukencD_F.Enter

        '範囲クラステキスト
        Call clsNum.SetText(Text_BukencD_F)
        clsNum.Comma = False    'カンマ
        clsNum.MaxLen = 6       '最大入力長
        clsNum.UseDec = False   '小数点有効にするかどうか
        clsNum.ZeroStart = True '行頭ゼロ
        clsNum.UseSetFocus = True 'カーソル位置をリセット
        clsNum.Mainasu = False    'マイナス使用
        ''テキストボックス有効
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
        ' dsp_init takes year and month out of the tab order; entering the From box puts them back
        ' so Shift+Tab can reach them.
        Text_YY.TabStop = True : Text_MM.TabStop = True

    End Sub
    Private Sub Text_BukencD_F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukencD_F.KeyDown
        ' 31 tells Gaido_Sentaku that a picked row fills the From box.
        If e.KeyCode = Keys.F9 Then Call Gaido_Dsp(31, Text_BukencD_F)
    End Sub
    Private Sub Text_BukencD_F_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_F.Leave
        ' A blank From code becomes the lowest code.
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
    Private Sub Text_BukencD_T_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukencD_T.KeyDown
        If e.KeyCode = Keys.F9 Then Call Gaido_Dsp(32, Text_BukencD_T)
    End Sub
    Private Sub Text_BukencD_T_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_T.Leave
        ' Leaving by an arrow key or F9 skips the range check and the search; after F9 the guide
        ' takes over the grid instead.
        If Key_Dwn_Sw = "ON" Or Key_Up_Sw = "ON" Or Key_F9_Sw = "ON" Then Exit Sub

        ' A blank To code becomes the highest code, so two blank boxes cover every code.
        If Text_BukencD_T.Text = "" Then Text_BukencD_T.Text = "999999"
        '物件コードFromが大きい場合のチェック
        If Text_BukencD_F.Text > Text_BukencD_T.Text Then
            Text_BukencD_T.Text = ""
            Text_BukencD_T.Focus()
            Exit Sub
        End If
        ' When nothing matches, the To box is cleared and takes focus again.
        If Nyukin_Kensaku() = False Then
            Text_BukencD_T.Text = ""
            Text_BukencD_T.Focus()
        End If

    End Sub

    '確認 テキストBOXへフォーカスが行った場合

    Private Sub Text_kaku_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter

        '範囲クラステキスト
        Call clsNum.SetText(Text_kaku)
        clsNum.Comma = False    'カンマ
        ' One digit only: 1 prints, 3 previews, and any other value just hides the viewer when
        ' focus leaves.
        clsNum.MaxLen = 1       '最大入力長
        clsNum.UseDec = False   '小数点有効にするかどうか
        clsNum.ZeroStart = False '行頭ゼロ
        clsNum.UseSetFocus = True 'カーソル位置をリセット
        clsNum.Mainasu = False    'マイナス使用

        ''テキストボックス有効
        Text_kaku.Text = ""
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：印刷　　　３＋Ｅｎｔｅｒ：レポートプレビュー                 Ｅｓｃ：終了"

    End Sub
    Private Sub Text_kaku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus
        Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim TL As CrystalDecisions.Shared.TableLogOnInfo = New CrystalDecisions.Shared.TableLogOnInfo
        Dim conInfo2 As New CrystalDecisions.Shared.ConnectionInfo

        ' Any value other than 1 or 3 only hides the viewer.
        If Text_kaku.Text <> "1" And Text_kaku.Text <> "3" Then
            CrystalReportViewer1.Visible = False
            Exit Sub
        End If
        ' The report data comes from the grid, so a loaded list (mode 99) is required; otherwise
        ' focus stays in the confirm box.
        If Grd_Dsp_No <> "99" Then
            Text_kaku.Focus()
            Exit Sub
        End If

        ' The report table is refilled from the grid before the report is loaded; if that fails,
        ' focus stays here.
        If File_Rep_UP_Proc() = False Then Call Text_kaku.Focus() : Exit Sub

        ' TL and conInfo2 both come from the first table's logon info. conInfo2 gets REP_SET on
        ' ODBC_NM with empty credentials, and TL is then applied back to that table.
        rpt.Load(Rep_CryRep_Dir + Rep_Name)
        TL = rpt.Database.Tables.Item(0).LogOnInfo
        conInfo2 = rpt.Database.Tables.Item(0).LogOnInfo.ConnectionInfo
        With conInfo2
            .DatabaseName = REP_SET : .ServerName = ODBC_NM : .UserID = ""
            .Password = ""
        End With
        rpt.Database.Tables.Item(0).ApplyLogOnInfo(TL)

        ' For a preview the viewer keeps rpt. The report it showed before is closed and disposed
        ' only after the new source is set.
        If Text_kaku.Text = "3" Then
            'レポート表示
            CrystalReportViewer1.Visible = True
            CrystalReportViewer1.Refresh()
            Dim Old_Rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            CrystalReportViewer1.ReportSource = rpt
            If Old_Rpt IsNot Nothing Then Old_Rpt.Close() : Old_Rpt.Dispose()
            CrystalReportViewer1.Focus()
        Else
            'レポート印刷
            rpt.PrintToPrinter(1, False, 0, 0)
            rpt.Close()
            rpt.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Ignored when no grid mode is set or when the header row (index -1) is clicked. In mode 99,
    ''' Gaido_Sentaku matches neither guide number, so clicking a list row changes nothing.
    ''' </summary>
    Private Sub DataGridViewEX1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick
        '対象外は終了
        If Grd_Dsp_No = "" Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Call Gaido_Sentaku(e.RowIndex)
    End Sub
    Private Sub DataGridViewEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX1.Enter
        Labe_Memo.Text = "行を選択して下さい。　　　Ｆ９：行選択                                      Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' F9 picks the current row, while Enter or Tab returns to the box that opened the guide
    ''' without picking anything.
    ''' </summary>
    Private Sub DataGridViewEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX1.KeyDown
        '対象外は終了
        If Grd_Dsp_No = "" Then Exit Sub

        If e.KeyCode = Keys.F9 Then
            Call Gaido_Sentaku(DataGridViewEX1.CurrentCell.RowIndex)
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If Grd_Dsp_No = 31 Then
                Text_BukencD_F.Focus()
            End If
            If Grd_Dsp_No = 32 Then
                Text_BukencD_T.Focus()
            End If
        End If

    End Sub

    '物件ガイド表示（31=物件コードFrom 32=物件コードTo）
    Private Sub Gaido_Dsp(ByVal Dsp_No As Integer, ByVal Txt As TextBox)
        ' Loads the property headers into DataGridViewEX1 as a guide. Dsp_No is stored as the grid
        ' mode only after a successful load; a failed load clears the mode and returns focus to
        ' Txt.
        Dim SQL As String = ""

        'レポート表示
        CrystalReportViewer1.Visible = False
        GaidoSet.Gaido_Set(DataGridViewEX1, 3)  '0=なし 1=ヘッダー灰色 2=ソート用
        SQL = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
        SQL = SQL & " ORDER BY 物件コード,貸付区分"
        If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX1, DB_KBN, DB_SET, SQL) = True Then
            Grd_Dsp_No = Dsp_No
            DataGridViewEX1.Focus()
        Else
            Grd_Dsp_No = ""
            Txt.Focus()
        End If

    End Sub

    'ガイドの行を選択
    Private Sub Gaido_Sentaku(ByVal xRow As Integer)
        '物件名称部検索用 
        If Grd_Dsp_No = 31 Then
            ' Column 0 of the picked guide row is taken as the property code.
            Text_BukencD_F.Text = DataGridViewEX1.Rows(xRow).Cells(0).Value
            Text_BukencD_T.Focus()
        End If
        '物件名称部検索用 
        If Grd_Dsp_No = 32 Then
            Text_BukencD_T.Text = DataGridViewEX1.Rows(xRow).Cells(0).Value
            ' Uses the same text range check as leaving the To box; a valid range runs the search
            ' at once and moves to the confirm box.
            If Text_BukencD_F.Text > Text_BukencD_T.Text Then
                Text_BukencD_T.Text = ""
                Text_BukencD_T.Focus()
                Exit Sub
            End If
            If Nyukin_Kensaku() = False Then
                Text_BukencD_T.Focus()
            Else
                Text_kaku.Focus()
            End If
        End If
    End Sub

    '入金一覧の表示（該当なしはメッセージ）
    Private Function Nyukin_Kensaku() As Boolean
        'レポート表示
        CrystalReportViewer1.Visible = False
        ' The columns are set up again before each fill, because the same grid may be holding the
        ' guide layout.
        Call dsp_Gaido_Nyukin()
        Call Nyukin_Gaido_SET()
        ' RowCount is 0 only when no payment matched, since a totals row is added whenever at
        ' least one detail row exists.
        If DataGridViewEX1.RowCount = 0 Then
            Grd_Dsp_No = 0
            OrgMsgBox.MsgBoxSetFunc("SYS997", "該当条件のデータは存在しません。")
            Return False
        End If
        ' Text_kaku_LostFocus requires 99 before it writes the report.
        Grd_Dsp_No = 99
        Return True
    End Function

    Private Sub dsp_Gaido_Nyukin()
        Dim col As Integer

        Try
            '列数表示
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 0, "入金日", 35, 90, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 1, "物件コード", 35, 90, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 2, "物件", 35, 200, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 3, "契約№", 35, 80, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 4, "契約者名", 35, 160, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 5, "管理項目", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 6, "入金金額", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 7, "振込手数料", 35, 110, "TEXT", "", "000")

            DataGridViewEX1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)
            'データに行削除はすべてfalse
            DataGridViewEX1.AllowUserToDeleteRows = False
            ' Alignment code is 2 for columns 2, 4 and 5, 0 for the two amount columns and 1 for
            ' the rest, e.g. column 6 gets 0 and column 3 gets 1.
            For col = 0 To 7
                '列名クリックにて自動ソートさせない
                DataGridViewEX1.Columns(col).SortMode = DataGridViewColumnSortMode.NotSortable
                '列幅調整（0=右 1=中央 2=左）
                DspGridSet.Org_Grd_Mei(DataGridViewEX1, col, 0, If(col = 2 Or col = 4 Or col = 5, 2, If(col >= 6, 0, 1)), 25)
            Next

            '-----行の背景色を交互に設定する
            DataGridViewEX1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            DataGridViewEX1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

        Catch ex As System.Exception
        End Try

    End Sub
    ''' <summary>
    ''' Fills the grid with the payments in the chosen month and code range, then adds a yellow
    ''' totals row.
    ''' </summary>
    Private Sub Nyukin_Gaido_SET()

        Dim sql As String = ""
        Dim arr_Stantei() As String
        Dim WK_Date As Date
        Dim dsp_i As Integer = 0
        Dim dsp_int As Integer = 0
        Dim Set_Reci As Integer = 0
        Dim WK_Kingaku As Double = 0
        Dim WK_Tesuryo As Double = 0

        ' Kei_Seiyy turns the two-digit year back into a full year. For example, "06" with 2018
        ' and month 02 gives 2024-02-01, so the query range becomes 20240201 to 20240229 (one
        ' month added, one day taken away).
        WK_Date = New Date(CInt(Text_YY.Text) + Kei_Seiyy, CInt(Text_MM.Text), 1)
        WK_Nengetu = Labe_NyuRekiNM_F.Text & Text_YY.Text & "年" & Text_MM.Text & "月"

        '入金日・物件コード範囲の家賃収入情報（物件名・契約者名付き）
        sql = "SELECT A.入金日, A.物件コード, B.物件名, A.契約№, C.氏名, A.管理項目名, A.入金金額, A.振込手数料"
        sql = sql & " FROM (家賃収入情報 AS A LEFT JOIN 物件ヘッダー情報 AS B ON (A.物件コード = B.物件コード) AND (A.物件区分 = B.物件区分) AND (A.貸付区分 = B.貸付区分))"
        sql = sql & " LEFT JOIN 契約者情報 AS C ON A.契約者№ = C.契約者№"
        ' The four placeholders are filled in order: first day, last day, From code, To code.
        sql = sql & " WHERE A.入金日 >= ? AND A.入金日 <= ? AND A.物件コード >= ? AND A.物件コード <= ?"
        sql = sql & " ORDER BY A.入金日, A.物件コード, A.物件区分, A.貸付区分, A.契約№, A.家賃収入№"

        ' Codes pass through Val and CInt, so "000123" is sent as 123 and a blank code as 0.
        arr_Stantei = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, sql, "家賃収入情報", _
                                                   Format(WK_Date, "yyyyMMdd"), Format(WK_Date.AddMonths(1).AddDays(-1), "yyyyMMdd"), _
                                                   CInt(Val(Text_BukencD_F.Text)), CInt(Val(Text_BukencD_T.Text)))
        ' The last array element carries the EOF or ERR marker; its index is taken from this first
        ' result and reused for every read in the loop.
        Set_Reci = arr_Stantei.Length - 1

        '対象が存在しない場合
        If arr_Stantei(Set_Reci) = "EOF" Or arr_Stantei(Set_Reci) = "ERR" Then
            ' Setting RowCount to 0 clears any rows left from before.
            DataGridViewEX1.RowCount = dsp_int
            Exit Sub
        End If

        ' Each read returns one row; rows are added one at a time, and amounts are summed as raw
        ' numbers before formatting.
        Do
            arr_Stantei = MltRead.DbIndxMltReadFuc(DB_KBN)
            'EOFの場合抜け
            If arr_Stantei(Set_Reci) = "EOF" Or arr_Stantei(Set_Reci) = "ERR" Then Exit Do

            dsp_int = dsp_int + 1 'GRIDの行数加算
            DataGridViewEX1.RowCount = dsp_int  'GRIDに行数セット
            ' Example: payment date 20240215 with Kei_Seiyy 2018 shows as 06/02/15.
            DataGridViewEX1.Item(0, dsp_int - 1).Value = Format(CInt(Mid(arr_Stantei(0), 1, 4)) - Kei_Seiyy, "00") & "/" & _
                                                          Mid(arr_Stantei(0), 5, 2) & "/" & Mid(arr_Stantei(0), 7, 2)
            DataGridViewEX1.Item(1, dsp_int - 1).Value = Format(CInt(arr_Stantei(1)), "000000")
            DataGridViewEX1.Item(2, dsp_int - 1).Value = arr_Stantei(2)
            DataGridViewEX1.Item(3, dsp_int - 1).Value = Format(CInt(arr_Stantei(3)), "000000")
            DataGridViewEX1.Item(4, dsp_int - 1).Value = arr_Stantei(4)
            DataGridViewEX1.Item(5, dsp_int - 1).Value = arr_Stantei(5)
            ' Amounts are shown with thousands separators; File_Rep_UP_Proc converts them back
            ' with CDbl.
            DataGridViewEX1.Item(6, dsp_int - 1).Value = Format(CDbl(arr_Stantei(6)), "#,##0")
            DataGridViewEX1.Item(7, dsp_int - 1).Value = Format(CDbl(arr_Stantei(7)), "#,##0")
            WK_Kingaku = WK_Kingaku + CDbl(arr_Stantei(6))
            WK_Tesuryo = WK_Tesuryo + CDbl(arr_Stantei(7))
        Loop
        ' No totals row is added when nothing matched, which lets Nyukin_Kensaku detect an empty
        ' result from RowCount.
        If dsp_int = 0 Then Exit Sub

        ''合計行
        dsp_int = dsp_int + 1 'GRIDの行数加算
        ' The totals row must stay last, because File_Rep_UP_Proc writes every row except the
        ' final one.
        DataGridViewEX1.RowCount = dsp_int  'GRIDに行数セット
        DataGridViewEX1.Item(2, dsp_int - 1).Value = "　　　合　　　　計"
        DataGridViewEX1.Item(6, dsp_int - 1).Value = Format(WK_Kingaku, "#,##0")
        DataGridViewEX1.Item(7, dsp_int - 1).Value = Format(WK_Tesuryo, "#,##0")
        For dsp_i = 0 To DataGridViewEX1.Rows(dsp_int - 1).Cells.Count - 1
            DataGridViewEX1.Rows(dsp_int - 1).Cells(dsp_i).Style.BackColor = Color.Yellow
        Next dsp_i
    End Sub

    ''' <summary>
    ''' The control record is read first because it sets Kei_Seiyy and the label. Owner field 8 then
    ''' supplies the default year and month.
    ''' </summary>
    Private Sub dsp_init()
        '★★システムコントロール情報読込
        Call SysCon_tbl_read()
        '★★オーナー基本情報読込
        Call Ohnar_tbl_read()

        '年月表示
        Text_YY.Text = Format(CDbl(Mid(Ohnar_r(8), 1, 4)) - Wareki_Sta_yy, "00")
        Text_MM.Text = Mid(Ohnar_r(8), 5, 2)
        Text_BukencD_F.Text = "" : Text_BukencD_T.Text = "" : Text_kaku.Text = ""

        ' Year and month stay out of the tab order until the From box is entered.
        Text_YY.TabStop = False : Text_MM.TabStop = False
        'レポート表示
        CrystalReportViewer1.Location = New Point(4, 110)
        CrystalReportViewer1.Visible = False

    End Sub

    ''' <summary>
    ''' Reads the owner record with key 1; the last element marks a missing record or an error, and
    ''' either one exits the application.
    ''' </summary>
    Private Sub Ohnar_tbl_read()
        Dim Jsql As String
        Dim xcou As Long
        Jsql = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"
        Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Jsql, "オーナー基本情報", "オーナー基本情報は存在しません。")
        xcou = Ohnar_r.Length - 1

        If Ohnar_r(xcou) = "EOF" Or Ohnar_r(xcou) = "ERR" Then
            Application.Exit()
        End If

    End Sub

    Private Sub SysCon_tbl_read()
        Dim Jsql As String
        Dim xcou As Long
        Jsql = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"
        SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Jsql, "システムコントロール情報", "システムコントロール情報は存在しません。")
        xcou = SysCon_r.Length - 1
        ' Field 17 becomes the label text that prefixes WK_Nengetu, and field 18 becomes
        ' Kei_Seiyy.
        If SysCon_r(xcou) <> "EOF" And SysCon_r(xcou) <> "ERR" Then
            '各タイトル設定
            Labe_NyuRekiNM_F.Text = SysCon_r(17)
            '変数セット
            Kei_Seiyy = SysCon_r(18)
        Else
            Application.Exit()
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the report table in four steps: delete all rows, open, insert each detail row,
    ''' close. It returns True only when every step succeeds. Each failure shows a message and
    ''' returns False, so the caller keeps focus in the confirm box.
    ''' </summary>
    Private Function File_Rep_UP_Proc() As Boolean

        Dim xcou As Long = 0
        Dim WK_Sql As String = ""
        Dim Hed_Nengap As String = ""

        '-----初期化
        File_Rep_UP_Proc = False

        '-----------------Fix削除処理
        WK_Sql = "DELETE FROM 入金一覧表"
        ' Clearing the table first means it holds only the current list.
        If MstIO.DbIndxMSTKouFuc(DB_KBN, "RPT_DB", WK_Sql) = False Then
            MsgBox("異常発生,更新されませんでした。")
            Exit Function
        End If
        'データベースOPEN処理
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, "RPT_DB") = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(レポート出力)")
            Exit Function
        End If

        '----作成年月日
        Hed_Nengap = Format(CInt(CDbl(Format(UP_YMD_TIME.Year, "0000")) - Kei_Seiyy), "00") & "/" & Format(UP_YMD_TIME.Month, "00") & "/" & _
        Format(UP_YMD_TIME.Day, "00")

        WK_Sql = "INSERT INTO 入金一覧表(入金年月,入金日,物件コード,物件名称,契約№,氏名,管理項目名,入金金額,振込手数料,作成日) "
        WK_Sql = WK_Sql & "VALUES(?,?,?,?,?,?,?,?,?,?)"
        '合計行を除く明細
        For xcou = 0 To DataGridViewEX1.RowCount - 2
            With DataGridViewEX1.Rows(xcou)
                '----明細Write
                If MltIO.DbIndxMltKouFuc(DB_KBN, WK_Sql, WK_Nengetu, .Cells(0).Value, .Cells(1).Value, .Cells(2).Value, .Cells(3).Value, _
                                         .Cells(4).Value, .Cells(5).Value, CDbl(.Cells(6).Value), CDbl(.Cells(7).Value), Hed_Nengap) = False Then
                    OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(レポート出力)")
                    Exit Function
                End If
            End With
        Next
        ' The close must also succeed before the function reports success.
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Exit Function
        End If
        File_Rep_UP_Proc = True

    End Function

End Class
