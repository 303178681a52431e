' Builds a property detail list for one property code and lending category, then prints or
' previews it through Crystal Reports. Load reads connection, report and era settings from the INI
' file and quits if any is missing. Leaving the lending category box calls BUken_Tbl_Read for the
' header and item columns, then dsp_Grid, which fills one grid row per contract. Choosing 1 or 3
' in the last box copies every grid row into the 物件明細一覧表 table through File_Rep_UP_Proc, and the
' report file reads that table. Up_Md, shared by these steps, records whether a complete grid is
' loaded; the item name arrays supply both the grid headers and the report parameters.
Imports CrystalDecisions                                         'Report SetLogoninfo用
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class YK1P02F
     Private SysErrRog As New GarneNo.ClassErrRog         'ログ出力
     Private Iniset As New GarneNo.ClassIni               'INIファイルクラス宣言
     Private clsNomal As New GarneNo.ClassChraTxt         '   コントロールクラス宣言
     Private clsNum As New GarneNo.ClassNumTxt            '   数値コントロールクラス宣言
     Private claComb As New GarneNo.ClassComboTxt         '   コンボコントロールクラス宣言
     ''' <summary>
     ''' MstRead returns a single record as a string array, while MltRead opens a query and then
     ''' returns one record per later call.
     ''' </summary>
     Private MstRead As New GarneNo.ClassDbIndxMSTRead    'ＤＢＡＣＣＥＳＳ ＭＳＴ照会クラス
     Private MltRead As New GarneNo.ClassDbIndxMltRade    'ＤＢＡＣＣＥＳＳ Ｍｕｌｔ照会クラス
     ''' <summary>
     ''' MstIO runs the single DELETE, and MltIO runs the open, one-insert-per-row and close
     ''' sequence when the report table is rewritten.
     ''' </summary>
     Private MstIO As New GarneNo.ClassDbIndxMSTKou       'ＤＢＡＣＣＥＳＳ ＭＳＴ更新クラス
     Private MltIO As New GarneNo.ClassDbIndxMltKou       'ＤＢＡＣＣＥＳＳ Ｍｕｌｔ更新クラス
     Private OrgFormat As New GarneNo.ClassFormat         'ＤＢＡＣＣＥＳＳ　フォーマットクラス
     Private OrgMsgBox As New GarneNo.ClassMsgBox         'メッセージボックスクラス
     Private DspYMDHMS As New GarneNo.ClassDspDateTime    '年月日(時分秒)取得クラス
     Private DspGridSet As New GarneNo.ClassOrgGridSet    'グリッドディスプレー設定クラス

     ''' <summary>
     ''' Passed unchanged as the first argument of every database call; Load quits when the INI key
     ''' DB_CAT is empty.
     ''' </summary>
     Private DB_KBN As String                               'ＤＢ区分(Access=0,Sybase=1,SQLServer=2
     Private DB_SET As String                               'ＤＢ名
     ''' <summary>
     ''' Database name given to the report's first table at logon.
     ''' </summary>
     Private REP_SET As String                              'Report設定
     ''' <summary>
     ''' DSN name, given to the report's first table as its server name.
     ''' </summary>
     Private ODBC_NM As String                              'ＤＳＮ名
     Private INI_FILE As String = "COMMON.INI"              'ＩＮＩファイル名
     Private PG_ID As String = "YK1P02"                     'プログラムＩＤ
     Private PG_NAME As String = "物件明細一覧表"           'プログラム名称
     ''' <summary>
     ''' Set to 0 at the start of every header read and again when no detail rows exist, and set to
     ''' 1 only after the header and item columns are built; Text_KasitukeKbn_Leave and
     ''' Text_kaku_LostFocus branch on it.
     ''' </summary>
     Private Up_Md As String                                '処理区分     0:初期画面 1:更新処理
     Private up_mode As String                              '0:追加更新     1:修正更新  2:コピー更新
     Private Wareki_NM As String                            '元号名称
     ''' <summary>
     ''' Subtracted from a western year to give the era year; for example, a stored 2018 with year
     ''' 2024 gives 6.
     ''' </summary>
     Private Wareki_Sta_yy As Integer                       '元号開始年-1
     Private WK_Dsp_AREA As String                          '和暦画面レイアウトエリア
     Private Sys_date As Date = Date.Now                    'システム日付
     Private Wk_Sys_yy As Integer                           'システム年
     Private Kei_Seiyy As Integer                           '契約日年
     Private Rep_CryRep_Dir As String                       'レポート用収容ディレクトリ
     Private Rep_Name As String = "YK1P02P.rpt"             'レポートファイル名
     ''' <summary>
     ''' Read from the INI file only to check that it is present; Text_kaku_LostFocus overwrites it
     ''' from the user's choice before it is used.
     ''' </summary>
     Private Rep_Vew_Kbn As String                          'Report出力区分　0:印刷出力 1:レポートプレビュー
     ''' <summary>
     ''' Taken once when the form is created, so the creation date written with each report row is
     ''' the date the form opened, not the print time.
     ''' </summary>
     Private UP_YMD_TIME As Date = Date.Now                 '更新年月日取得用
     Private UP_YMD As String                               '更新年月日
     Private UP_TIME As String                              '更新時刻
     Private Buken_Tbl(10000) As String

     ''' <summary>
     ''' Ten item slots filled by BUken_Tbl_Read in display order, with slot n filling grid column
     ''' n+3. Koumoku_Cd matches detail rows to a slot, Koumoku_Nm gives the column header and
     ''' report parameter n+1, and a blank name ends the filled slots.
     ''' </summary>
     Private Koumoku_Cd(9) As Integer
     Private Koumoku_Nm(9) As String
     Private Hyoujiiti(9) As Integer
     ''' <summary>
     ''' Index of the last filled item slot; dsp_Grid searches slots 0 through this value.
     ''' </summary>
     Private Set_Idx As Integer                               '印刷項目最大配列位置
     Private Max_Col As Integer                               '印刷項目最大項目（表列の）
     Private Owner_Key As Integer = "000001"                  '登録者コード                 '更新者コード
     ''' <summary>
     ''' Set in the form's KeyDown before focus moves, so the Leave handler that runs next can tell
     ''' how focus left.
     ''' </summary>
     Private Key_Up_Sw As String                              '上矢印キー押下スイッチ
     Private Key_Dwn_Sw As String                             '下矢印キー押下スイッチ

     ''' <summary>
     ''' Runs before the control's own key handling because Load sets KeyPreview. Outside the grid,
     ''' Enter and Down move to the next tab stop and Up moves to the previous one; Shift reverses
     ''' each, and Ctrl disables them. Esc ends the application from any control.
     ''' </summary>
     Private Sub YK1P02F_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
          ' Both switches are cleared on every key, so a Leave caused by the mouse or Tab sees
          ' neither one set.
          Key_Dwn_Sw = ""                                     '下矢印キー押下スイッチ
          Key_Up_Sw = ""                                      '上矢印キー押下スイッチ
          If Me.ActiveControl.Name <> "DataGridViewEX1" Then
          If e.KeyCode = Keys.Enter Then
                If Not e.Control Then                                '追加:Shift+Enter。前へ: Enter
                     '       SelectNextControl(ctrl, forward, tabStopOnly, nested, wrap)
                     Call Me.SelectNextControl(ActiveControl, Not e.Shift, True, True, True)
                End If
          End If
          If e.KeyCode = Keys.Down Then
                If Not e.Control Then
                     Key_Dwn_Sw = "ON"                             '下矢印キー押下スイッチ
                     '       SelectNextControl(ctrl, forward, tabStopOnly, nested, wrap)
                     Call Me.SelectNextControl(ActiveControl, Not e.Shift, True, True, True)
                End If
          End If
          ' Here the forward argument is e.Shift, so a plain Up goes back and Shift+Up goes
          ' forward.
          If e.KeyCode = Keys.Up Then
                If Not e.Control Then
                     Key_Up_Sw = "ON"                              '上矢印キー押下スイッチ
                     '       SelectNextControl(ctrl, forward, tabStopOnly, nested, wrap)
                     Call Me.SelectNextControl(ActiveControl, e.Shift, True, True, True)
                End If
          End If
          End If
          If e.KeyCode = Keys.Escape Then                         ' Escキーが押されたとき終了する
                Application.Exit()
          End If

     End Sub

     ''' <summary>
     ''' Swallows the Enter character after KeyDown has already moved focus, so text boxes do not
     ''' act on it.
     ''' </summary>
     Private Sub YK1P02F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
          If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
                e.Handled = True
          End If
     End Sub

     Private Sub YK1P02F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

          ' Lets the form's key handlers see keys before the focused control does.
          Me.KeyPreview = True
          ''Ｄ区分(Access=0,Sybase=1,SQLServer=2
          DB_KBN = Iniset.ComminiRard("DB_CAT")
          ' Each required INI value is checked in turn, and an empty one ends the application
          ' before any screen setup.
          If DB_KBN = "" Then
                Application.Exit()
                Exit Sub
          End If
          ''ＤＢ名
          DB_SET = Iniset.ComminiRard("DB_SET")
          If DB_SET = "" Then
                Application.Exit()
                Exit Sub
          End If
          ''ＯＤＢＣ名
          ODBC_NM = Iniset.ComminiRard("ODBC_NM")
          If ODBC_NM = "" Then
                Application.Exit()
                Exit Sub
          End If
          REP_SET = Iniset.ComminiRard("RPT_DB")
          If REP_SET = "" Then
                Application.Exit()
                Exit Sub
          End If
          Rep_CryRep_Dir = Iniset.ComminiRard("CRYREP")
          If Rep_CryRep_Dir = "" Then
                Application.Exit()
                Exit Sub
          End If
            Rep_Vew_Kbn = Iniset.ComminiRard("PRNVEW")
            If Rep_Vew_Kbn = "" Then
                Application.Exit()
                Exit Sub
          End If
          ''新元号
          Wareki_NM = Iniset.ComminiRard("Wareki")
          If Wareki_NM = "" Then
                Application.Exit()
                Exit Sub
          End If
          ''新元号開始年
          Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
          ' Val of a missing or non-numeric value is 0, which is also treated as missing.
          If Wareki_Sta_yy = 0 Then
                Application.Exit()
                Exit Sub
          End If
          ' Era year shown in the status bar; for example, year 2024 with a stored 2018 gives 6,
          ' shown as the era name plus 06.
          WK_Dsp_AREA = (Sys_date.Year - Wareki_Sta_yy)
          WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")
          Me.Text = PG_ID & "[" & PG_NAME & "] "
          '' 処理関数群
          Wk_Sys_yy = Sys_date.Year - Wareki_Sta_yy
          ' Clears the inputs first, and the viewer stays hidden until a preview is chosen.
          dsp_init()                                                 '初期表示処理
          Me.CrystalReportViewer1.Visible = False

     End Sub

     Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
          ' Keeps the date-time text from its fifth character onward and places it after the era
          ' label.
          ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) & "     "
     End Sub

     Private Sub Text_BukenCd_Enter(sender As Object, e As EventArgs) Handles Text_BukenCd.Enter
          ' Configures the shared numeric input helper for this box: up to six digits, with no
          ' comma, decimal or minus. The same clsNum object is rebound on every Enter, so these
          ' settings apply only to the focused box.
          With clsNum
                .SetText(Text_BukenCd)
                .Comma = False
                .MaxLen = 6
                .UseDec = False
                .ZeroStart = True           ''0のスタート（ケタ数）
                .UseSetFocus = True
                .Mainasu = False
          End With
          Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

          ' Returning to an input box swaps the preview back out for the grid.
          Me.CrystalReportViewer1.Visible = False
          Me.DataGridViewEX1.Visible = True
     End Sub

     Private Sub Text_BukenCd_KeyDown(sender As Object, e As KeyEventArgs) Handles Text_BukenCd.KeyDown
     End Sub

     ''' <summary>
     ''' An empty code is shown as zeros before the header read uses it.
     ''' </summary>
     Private Sub Text_BukenCd_Leave(sender As Object, e As EventArgs) Handles Text_BukenCd.Leave
          ''物件コードの設定
          If Text_BukenCd.Text = "" Then Text_BukenCd.Text = "000000"

     End Sub

     Private Sub Text_KasitukeKbn_Enter(sender As Object, e As EventArgs) Handles Text_KasitukeKbn.Enter
          With clsNum
                .SetText(Text_KasitukeKbn)
                .Comma = False
                .MaxLen = 1
                .UseDec = False
                .ZeroStart = True           ''0のスタート（ケタ数）
                .UseSetFocus = True
                .Mainasu = False
          End With
          Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

          Me.CrystalReportViewer1.Visible = False
          Me.DataGridViewEX1.Visible = True
     End Sub

     Private Sub Text_KasitukeKbn_KeyDown(sender As Object, e As KeyEventArgs) Handles Text_KasitukeKbn.KeyDown
     End Sub

     Private Sub Text_KasitukeKbn_Leave(sender As Object, e As EventArgs) Handles Text_KasitukeKbn.Leave
          ''貸付区分の設定
          ' Leaving downward reads the property as Enter does, so the grid printed below is this code's.
          If Key_Up_Sw = "ON" Then Exit Sub
          ' A blank category reads as 0. Leaving with Up, which the form's KeyDown flags, skips
          ' all reading. The grid is filled only when BUken_Tbl_Read sets Up_Md to 1; otherwise
          ' focus returns here so the inputs can be corrected.
          If Text_KasitukeKbn.Text = "" Then Text_KasitukeKbn.Text = "0"
          ''物件明細一覧情報の読み込み
          Call BUken_Tbl_Read()
          If Up_Md = 0 Then
                Text_KasitukeKbn.Focus()
          Else
                ''物件明細一覧情報表示
                Call dsp_Grid()
          End If
     End Sub
     ''' <summary>
     ''' The box is cleared on each entry, so the choice must be typed again; only 1 (print) and 3
     ''' (preview) lead to output.
     ''' </summary>
     Private Sub Text_kaku_Enter(sender As Object, e As EventArgs) Handles Text_kaku.Enter
          With clsNum
                .SetText(Text_kaku)
                .Comma = False
                .MaxLen = 1
                .UseDec = False
                .ZeroStart = False          ''0のスタート（ケタ数）
                .UseSetFocus = True
                .Mainasu = False
          End With
          Me.Text_kaku.Text = ""
          Labe_Memo.Text = "１＋Ｅｎｔｅｒ：印刷　　　３＋Ｅｎｔｅｒ：レポートプレビュー                 Ｅｓｃ：終了"
     End Sub

     ''' <summary>
     ''' Acts on LostFocus, so the choice takes effect when Enter moves focus on. Any other value
     ''' just hides the viewer. With no loaded grid (Up_Md 0), focus goes back to the code box.
     ''' Otherwise the report table is rewritten first, and a failure keeps focus here.
     ''' </summary>
     Private Sub Text_kaku_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus
          Dim CryRpt As New ReportDocument
          Dim tableLogonInfo As New TableLogOnInfo
          Dim connectionInfo As New ConnectionInfo
          '実行区分の設定
          If Text_kaku.Text = "1" Or Text_kaku.Text = "3" Then
          Else
                '終了（Escで終了):
                Me.CrystalReportViewer1.Visible = False
                Exit Sub
          End If
          If Up_Md = 0 Then
                Text_BukenCd.Focus()
                Exit Sub
          Else
                If File_Rep_UP_Proc() = False Then    '処理区分 0:初期 1:更新モード
                      Text_kaku.Focus()
                      Exit Sub
                End If
          End If
          ' The typed choice overrides the INI value: 3 previews, and the only other value that
          ' reaches this point, 1, prints.
          If Text_kaku.Text = "3" Then
                Rep_Vew_Kbn = 1
          Else
                Rep_Vew_Kbn = 0
          End If
          If Rep_Vew_Kbn = 1 Then                          'CrystalReportViewer/PrintToPrinter 0:印刷出力 1:レポートプレビュー
                Me.DataGridViewEX1.Visible = False
                Me.CrystalReportViewer1.Visible = True
                ' Directory and file name are joined directly, so the CRYREP setting must end with
                ' a path separator.
                CryRpt.Load(Rep_CryRep_Dir & Rep_Name)
                tableLogonInfo = CryRpt.Database.Tables(0).LogOnInfo
                connectionInfo = CryRpt.Database.Tables(0).LogOnInfo.ConnectionInfo
                connectionInfo.DatabaseName = REP_SET
                connectionInfo.ServerName = ODBC_NM
                connectionInfo.UserID = ""
                connectionInfo.Password = ""
                CryRpt.Database.Tables(0).ApplyLogOnInfo(tableLogonInfo)
                Me.CrystalReportViewer1.Refresh()
                ' Ten report parameters take the item names, and unfilled slots pass the empty
                ' strings that BUken_Tbl_Read left in them.
                CryRpt.SetParameterValue("項目名０１", Koumoku_Nm(0))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０２", Koumoku_Nm(1))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０３", Koumoku_Nm(2))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０４", Koumoku_Nm(3))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０５", Koumoku_Nm(4))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０６", Koumoku_Nm(5))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０７", Koumoku_Nm(6))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０８", Koumoku_Nm(7))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０９", Koumoku_Nm(8))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名１０", Koumoku_Nm(9))        'レポートに項目名をセット
                ' The previous preview document is captured before the new one is assigned and
                ' closed only afterwards. The viewer therefore never holds a disposed document,
                ' and repeated previews do not leave documents open.
                Dim Old_Rpt As ReportDocument = TryCast(Me.CrystalReportViewer1.ReportSource, ReportDocument)
                Me.CrystalReportViewer1.ReportSource = CryRpt    'Reportの指定
                If Old_Rpt IsNot Nothing Then Old_Rpt.Close() : Old_Rpt.Dispose()
                Me.CrystalReportViewer1.Focus()

          Else
                CryRpt.Load(Rep_CryRep_Dir & Rep_Name)
                tableLogonInfo = CryRpt.Database.Tables(0).LogOnInfo
                connectionInfo = CryRpt.Database.Tables(0).LogOnInfo.ConnectionInfo
                connectionInfo.DatabaseName = REP_SET
                connectionInfo.ServerName = ODBC_NM
                connectionInfo.UserID = ""
                connectionInfo.Password = ""
                CryRpt.Database.Tables(0).ApplyLogOnInfo(tableLogonInfo)
                CryRpt.SetParameterValue("項目名０１", Koumoku_Nm(0))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０２", Koumoku_Nm(1))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０３", Koumoku_Nm(2))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０４", Koumoku_Nm(3))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０５", Koumoku_Nm(4))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０６", Koumoku_Nm(5))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０７", Koumoku_Nm(6))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０８", Koumoku_Nm(7))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名０９", Koumoku_Nm(8))        'レポートに項目名をセット
                CryRpt.SetParameterValue("項目名１０", Koumoku_Nm(9))        'レポートに項目名をセット
                ' Prints one uncollated copy, and a 0 to 0 page range asks for all pages. The
                ' document is closed and disposed straight after, because no viewer holds it.
                CryRpt.PrintToPrinter(1, False, 0, 0)
                CryRpt.Close()
                CryRpt.Dispose()
          End If

     End Sub
     ''' <summary>
     ''' Blanks the three inputs and three labels, and leaves the grid and item arrays as they are
     ''' until the next read.
     ''' </summary>
     Private Sub dsp_init(Optional ini_Md As Integer = 0)                     ''ini_Mdで初期区分の指定
          ''画面のクリアー処理
          Text_kaku.Text = ""
          Text_BukenCd.Text = ""
          Text_KasitukeKbn.Text = ""
          Label_BukenNm.Text = ""
          Label_Kasituke.Text = ""
          Label_Syurui.Text = ""

     End Sub

     ''' <summary>
     ''' Loads the header for the typed code and category, fills the labels, collects the item
     ''' columns and builds the grid columns. Up_Md ends as 1 only when the header and at least one
     ''' item record are found.
     ''' </summary>
     Private Sub BUken_Tbl_Read()
          Dim WK_Read() As String                                     '文字型ＤＢ用
          Dim WK_Read1() As String                                    '文字型ＤＢ用
          Dim RecordCount As Integer
          Dim Idx As Integer
          Dim Idx_Koumoku As Integer
          Dim WK_SQL As String
          Up_Md = 0
          Idx_Koumoku = 0 : Idx = 0
          ' Clearing all ten slots keeps a previous property's items out of this property's
          ' columns and report parameters.
          For i As Integer = 0 To 9
                Koumoku_Cd(i) = 0
                Koumoku_Nm(i) = ""
                Hyoujiiti(i) = 0
          Next
          WK_SQL = "SELECT * FROM 物件ヘッダー情報" & " WHERE 物件コード = " & Val(Text_BukenCd.Text) & " AND "
          WK_SQL = WK_SQL & "貸付区分 = " & Val(Text_KasitukeKbn.Text)
          WK_SQL = WK_SQL & " ORDER BY 物件コード,物件区分,貸付区分"
          ' The read returns fields as strings, and its last element is EOF or ERR when no row is
          ' found or the read fails; that marker is checked before any field is used.
          WK_Read = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, WK_SQL, "物件ヘッダー情報", "物件ヘッダー情報が存在しません。")

          RecordCount = WK_Read.Length - 1
          If WK_Read(RecordCount) <> "EOF" And WK_Read(RecordCount) <> "ERR" Then
                ' Field 0 is shown as five digits; for example, 123 becomes 00123.
                Text_BukenCd.Text = Format(CInt(WK_Read(0)), "00000")
                Text_KasitukeKbn.Text = Format(CInt(WK_Read(2)), "0")
                ' Category 1 or 2 decides the label directly. Otherwise field 1 (物件区分) gives
                ' parking for 2, land for 3, and a blank for anything else.
                If Text_KasitukeKbn.Text = 1 Then
                      Label_Kasituke.Text = "部屋　"
                ElseIf Text_KasitukeKbn.Text = 2 Then
                      Label_Kasituke.Text = "駐車場"
                ElseIf WK_Read(1) = 2 Then
                      Label_Kasituke.Text = "駐車場"
                ElseIf WK_Read(1) = 3 Then
                      Label_Kasituke.Text = "土地　"
                Else
                      Label_Kasituke.Text = ""
                End If
                Label_BukenNm.Text = WK_Read(3)
                ' Field 10 maps codes 1 to 9 onto type names, and any other value leaves the label
                ' blank.
                If WK_Read(10) = 1 Then
                      Label_Syurui.Text = "アパート"
                ElseIf WK_Read(10) = 2 Then
                      Label_Syurui.Text = "貸マンション"
                ElseIf WK_Read(10) = 3 Then
                      Label_Syurui.Text = "駐車場"
                ElseIf WK_Read(10) = 4 Then
                      Label_Syurui.Text = "貸農園"
                ElseIf WK_Read(10) = 5 Then
                      Label_Syurui.Text = "貸地"
                ElseIf WK_Read(10) = 6 Then
                      Label_Syurui.Text = "貸店舗"
                ElseIf WK_Read(10) = 7 Then
                      Label_Syurui.Text = "貸事務所"
                ElseIf WK_Read(10) = 8 Then
                      Label_Syurui.Text = "貸家"
                ElseIf WK_Read(10) = 9 Then
                      Label_Syurui.Text = "貸間"
                Else
                      Label_Syurui.Text = ""
                End If
                ''貸付項目名コード取得
                WK_SQL = "SELECT * FROM 物件項目情報" & " WHERE 物件区分 = " & WK_Read(1) & " AND "
                WK_SQL = WK_SQL & "貸付区分 = " & WK_Read(2) & " AND "
                WK_SQL = WK_SQL & "入金管理区分 = 1 AND "
                WK_SQL = WK_SQL & "表示位置 > 0 "
                WK_SQL = WK_SQL & " ORDER BY 物件区分,貸付区分,表示位置"
                WK_Read1 = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, WK_SQL, "物件項目情報")
                RecordCount = WK_Read1.Length - 1
                ' With no item records, Up_Md stays 0, so the Leave handler returns focus to the
                ' category box.
                If WK_Read1(RecordCount) = "EOF" Or WK_Read1(RecordCount) = "ERR" Then
                      Call OrgMsgBox.MsgBoxSetFunc("SYS997", "該当物件項目情報はありません。")
                      Me.Cursor = Cursors.Default
                      Exit Sub
                End If
                ' The open result only signals whether data exists, and each record comes from a
                ' later DbIndxMltReadFuc call. The end marker is checked at the index found on the
                ' open result, so every read must return an array of that length. Records with a
                ' blank name (field 3) are skipped and take no slot.
                Do Until WK_Read1(RecordCount) = "EOF" Or WK_Read1(RecordCount) = "ERR"
                      WK_Read1 = MltRead.DbIndxMltReadFuc(DB_KBN)
                      If WK_Read1(RecordCount) = "EOF" Or WK_Read1(RecordCount) = "ERR" Then
                      Else
                            If WK_Read1(3) <> "" Then
                                  Koumoku_Nm(Idx) = WK_Read1(3)
                                  Koumoku_Cd(Idx) = CInt(WK_Read1(2))
                                  Hyoujiiti(Idx) = CInt(WK_Read1(5))
                                  Idx = Idx + 1
                            End If
                      End If
                Loop
                ''以下　データグリッド処理
                DspGridSet.Org_Grd_Hed(Me.DataGridViewEX1, 0, "契約№", Me.Label31.Size().Height, Me.Label31.Size().Width, "TEXT", "", "000")
                DspGridSet.Org_Grd_Hed(Me.DataGridViewEX1, 1, "貸付面積", Me.Label32.Size().Height, Me.Label32.Size().Width, "TEXT", "", "000")
                DspGridSet.Org_Grd_Hed(Me.DataGridViewEX1, 2, "空き室予定日", Me.Label33.Size().Height, Me.Label33.Size().Width, "TEXT", "", "000")

                Me.DataGridViewEX1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.DataGridViewEX1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.DataGridViewEX1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.DataGridViewEX1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                Me.DataGridViewEX1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                Me.DataGridViewEX1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable

                DspGridSet.Org_Grd_Mei(Me.DataGridViewEX1, 0, 1, 0, 25)
                DspGridSet.Org_Grd_Mei(Me.DataGridViewEX1, 1, 1, 0, 25)

                ' Adds one column per filled slot from column 3 on, and adding 10 at the first
                ' blank name ends the loop. For example, three names give columns 3 to 5, Set_Idx
                ' 2 and Max_Col 5.
                Idx_Koumoku = 0
                Max_Col = 0
                Dim ColIdx As Integer = 3                               '列位置
                Do Until Idx_Koumoku > 9
                      If Koumoku_Nm(Idx_Koumoku) <> "" Then
                            DspGridSet.Org_Grd_Hed(Me.DataGridViewEX1, ColIdx, Koumoku_Nm(Idx_Koumoku), Me.Label34.Size().Height, Me.Label34.Size().Width, "TEXT", "", "000")
                            Me.DataGridViewEX1.Columns(ColIdx).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            Me.DataGridViewEX1.Columns(ColIdx).SortMode = DataGridViewColumnSortMode.NotSortable
                            DspGridSet.Org_Grd_Mei(Me.DataGridViewEX1, ColIdx, 1, 0, 25)
                            Set_Idx = Idx_Koumoku
                            Max_Col = ColIdx
                            Idx_Koumoku = Idx_Koumoku + 1
                            ColIdx = ColIdx + 1
                      Else
                            Idx_Koumoku = Idx_Koumoku + 10
                      End If
                Loop
                DspGridSet.Org_Grd_Hed_IroFont(Me.DataGridViewEX1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

                ' The grid is display only: it is read-only, rows cannot be added or deleted, and
                ' it has no tab stop, so Enter navigation passes over it.
                Me.DataGridViewEX1.AllowUserToDeleteRows = False
                Me.DataGridViewEX1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
                Me.DataGridViewEX1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
                Me.DataGridViewEX1.RowHeadersVisible = False
                Me.DataGridViewEX1.ReadOnly = True
                Me.DataGridViewEX1.AllowUserToAddRows = False
                Me.DataGridViewEX1.TabStop = False
                ' Marks the form ready for dsp_Grid and for report output.
                Up_Md = "1"             '本来の処理へ
          End If

     End Sub

     ''' <summary>
     ''' Fills one grid row per contract. Detail rows arrive sorted by contract number and then
     ''' display position, so all amounts of a contract come together, and a new row starts only
     ''' when the contract number changes. With no detail rows, the grid is emptied and Up_Md is
     ''' reset to 0, which blocks report output.
     ''' </summary>
     Private Sub dsp_Grid()
          Dim WK_SQL As String
          ''貸付明細項目の表示
          ''以下　データグリッド処理
          Dim WK_Read1() As String                                    '文字型ＤＢ用
          Dim WK_Read2() As String                                    '文字型ＤＢ用
          Dim WK_Kan As String                                        '和暦

          Dim WK_Nenyy As Integer                                     '年
          Dim WK_Tukimm As String                                     '月
          Dim WK_Hiidd As String                                      '日

          Dim Idx As Integer
          Dim Idx_Koumoku As Integer
          Dim RecordCount As Integer
          Dim RecordCount2 As Integer
          Dim Wk_Keiyaku_No As String

          Idx = 0
          Idx_Koumoku = 0
          Wk_Keiyaku_No = "000000"
          RecordCount2 = 2
          WK_SQL = "SELECT * FROM 物件デｨテール２情報" & " WHERE 物件コード = " & Val(Text_BukenCd.Text) & " AND "
          WK_SQL = WK_SQL & "貸付区分 = " & Val(Text_KasitukeKbn.Text)
          WK_SQL = WK_SQL & " ORDER BY 物件コード,物件区分,貸付区分,契約№,表示位置"
          WK_Read1 = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, WK_SQL, "物件デｨテール２情報")
          RecordCount = WK_Read1.Length - 1
          If WK_Read1(RecordCount) = "EOF" Or WK_Read1(RecordCount) = "ERR" Then
                Me.DataGridViewEX1.RowCount = Idx
                Up_Md = 0
                Exit Sub
          End If
          ' Each pass reads the next record from the open query; at EOF the final row count is set
          ' before the loop is left.
          Do Until WK_Read1(RecordCount) = "EOF" Or WK_Read1(RecordCount) = "ERR"
                WK_Read1 = MltRead.DbIndxMltReadFuc(DB_KBN)
                If WK_Read1(RecordCount) = "EOF" Or WK_Read1(RecordCount) = "ERR" Then
                      Me.DataGridViewEX1.RowCount = Idx
                      Exit Do
                Else
                      ' Formatting both sides to six digits makes the change test independent of
                      ' how the field was stored.
                      If Wk_Keiyaku_No <> Format(CInt(WK_Read1(3)), "000000") Then
                            Idx = Idx + 1
                            Me.DataGridViewEX1.RowCount = Idx
                            Wk_Keiyaku_No = Format(CInt(WK_Read1(3)), "000000")
                            ' The ###000 format keeps at least three digits; for example, 42 shows
                            ' as 042 and 1234 as 1234.
                            Me.DataGridViewEX1.Item(0, Idx - 1).Value = Format(CInt(WK_Read1(3)), "###000")
                            WK_SQL = "SELECT * FROM 物件デｨテール１情報" & " WHERE 物件コード = " & Val(Text_BukenCd.Text) & " AND "
                            WK_SQL = WK_SQL & "貸付区分 = " & Val(Text_KasitukeKbn.Text) & " AND "
                            WK_SQL = WK_SQL & "契約№ = " & Wk_Keiyaku_No
                            WK_SQL = WK_SQL & " ORDER BY 物件コード,物件区分,貸付区分,契約№"
                            ' The matching 物件デｨテール１情報 record gives the area (field 4; for example,
                            ' 1234.5 shows as 1,234.50) and the vacancy date (field 5). When no
                            ' record is found, the area shows 0.
                            WK_Read2 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, WK_SQL, "物件デｨテール１情報", "")
                            RecordCount2 = WK_Read2.Length - 1
                            If WK_Read2(RecordCount2) = "EOF" Or WK_Read2(RecordCount2) = "ERR" Then
                                  Me.DataGridViewEX1.Item(1, Idx - 1).Value = 0
                            Else
                                  Me.DataGridViewEX1.Item(1, Idx - 1).Value = Format(CDbl(WK_Read2(4)), "#,##0.00")
                            End If
                            ' The date field is read as yyyymmdd text and shown in the era. For
                            ' example, 20240315 with a stored start of 2018 gives the era name
                            ' followed by 06年 03月 15日. A value of 0 leaves the cell blank.
                            If Val(WK_Read2(5)) <> 0 Then
                                  WK_Nenyy = Mid(WK_Read2(5), 1, 4)
                                  WK_Kan = Format(WK_Nenyy - Wareki_Sta_yy, "00")
                                  WK_Tukimm = Mid(WK_Read2(5), 5, 2)
                                  WK_Hiidd = Mid(WK_Read2(5), 7, 2)
                                  Me.DataGridViewEX1.Item(2, Idx - 1).Value = Wareki_NM & " " & WK_Kan & "年 " & WK_Tukimm & "月 " & WK_Hiidd & "日"
                            Else
                                  Me.DataGridViewEX1.Item(2, Idx - 1).Value = ""
                            End If
                      End If
                      Idx_Koumoku = 0
                      ' Finds the slot whose code equals field 5 and writes field 7 as the amount
                      ' in column slot+3. For example, slot 1 goes to column 4, and 1234567 shows
                      ' as 1,234,567. Codes that match no slot are not shown.
                      Do Until Idx_Koumoku > Set_Idx
                            If Koumoku_Cd(Idx_Koumoku) = Format(CInt(WK_Read1(5)), "000000") Then
                                  Me.DataGridViewEX1.Item(Idx_Koumoku + 3, Idx - 1).Value = Format(CInt(WK_Read1(7)), "#,###,##0")
                                  Exit Do
                            End If
                            Idx_Koumoku = Idx_Koumoku + 1
                      Loop
                End If
          Loop
     End Sub

     '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
     '      関数      名:シーケンシャル型ＤＢ登録処理
     '      構文             :Function  File_Rep_UP_Proc()
     '      機能／目的：更新ＤＢ書き込み処理
     '          戻り値 ：書き込み完了 = True
     '                   書き込み異常 = false
     '      補足説明 ：ﾃｰﾌﾞﾙに無い項目名承り
     '               （処理区分     0:初期 1:更新モード)
     ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

     Private Function File_Rep_UP_Proc()
          ''物件別月次帳簿の登録処理
          Dim i As Long = 0
          Dim Max_Reccnt As Long = 0
          Dim Insert_SQL As String = ""                    'ＳＱＬ更新用
          Dim Insert_SQL2 As String = ""                   'ＳＱＬ更新用追加
          Dim WK_Ymd As String = ""

          Dim Wk_Koumoku_Cd() As Integer
          Dim Idx_Koumoku As Integer
          Dim WK_Idx As Integer

          ReDim Wk_Koumoku_Cd(9)
          ''物件契約マスター登録情報
          Max_Reccnt = Me.DataGridViewEX1.RowCount - 1
          Insert_SQL = ""                                             'ＳＱＬ更新用
          ' Empties 物件明細一覧表 on the RPT_DB connection, so the report shows only the grid rows
          ' written below. A failed delete shows a message and returns False before anything is
          ' opened.
          Insert_SQL = "DELETE FROM 物件明細一覧表"
          If MstIO.DbIndxMSTKouFuc(DB_KBN, "RPT_DB", Insert_SQL) = False Then
                MsgBox("異常発生,更新されませんでした。", MsgBoxStyle.OkOnly)
          Else
                If MltIO.DbIndxMltKouOpenFuc(DB_KBN, "RPT_DB") = False Then
                      Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(レポート出力)")
                Else
                      ' Rows run from 0 to RowCount-1. With an empty grid that is -1, the loop
                      ' does not run and the table stays empty, and Math.Max keeps the bar maximum
                      ' at 0.
                      ToolStripProgressBar1.Maximum = Math.Max(Max_Reccnt, 0)
                      ToolStripProgressBar1.Visible = True
                      ' Creation date in era form yy/MM/dd from UP_YMD_TIME; for example, year
                      ' 2024 with a stored 2018 gives 06/03/15.
                      WK_Ymd = Format(CInt(Format(UP_YMD_TIME.Year, "0000") - Wareki_Sta_yy), "00") & "/" & Format(UP_YMD_TIME.Month, "00") & "/" & Format(UP_YMD_TIME.Day, "00")
                      For i = 0 To Max_Reccnt
                            Idx_Koumoku = 0
                            WK_Idx = 3                               '列位置
                            ' Wk_Koumoku_Cd here collects each row's ten item amounts from columns
                            ' 3 to 12. Slots with no item name give 0, so positions line up with
                            ' 金額１ to 金額１０.
                            Do Until Idx_Koumoku > 9
                                  If Koumoku_Nm(Idx_Koumoku) = "" Then
                                        Wk_Koumoku_Cd(Idx_Koumoku) = 0
                                  Else
                                        Wk_Koumoku_Cd(Idx_Koumoku) = Format(CLng(Me.DataGridViewEX1.Rows(i).Cells(WK_Idx).Value), "000000000")
                                  End If
                                  Idx_Koumoku = Idx_Koumoku + 1
                                  WK_Idx = WK_Idx + 1
                            Loop
                            ToolStripProgressBar1.Value = i                'ProgressBar - カウントアップ
                            Insert_SQL2 = ""                            'ＳＱＬ更新追加用
                            Insert_SQL2 = "INSERT INTO 物件明細一覧表( "
                            Insert_SQL2 = Insert_SQL2 & "物件コード,"
                            Insert_SQL2 = Insert_SQL2 & "物件名,"
                            Insert_SQL2 = Insert_SQL2 & "種類,"
                            Insert_SQL2 = Insert_SQL2 & "貸付区分,"
                            Insert_SQL2 = Insert_SQL2 & "契約№,"
                            Insert_SQL2 = Insert_SQL2 & "貸付面積,"
                            Insert_SQL2 = Insert_SQL2 & "空き予定日,"
                            Insert_SQL2 = Insert_SQL2 & "金額１,"
                            Insert_SQL2 = Insert_SQL2 & "金額２,"
                            Insert_SQL2 = Insert_SQL2 & "金額３,"
                            Insert_SQL2 = Insert_SQL2 & "金額４,"
                            Insert_SQL2 = Insert_SQL2 & "金額５,"
                            Insert_SQL2 = Insert_SQL2 & "金額６,"
                            Insert_SQL2 = Insert_SQL2 & "金額７,"
                            Insert_SQL2 = Insert_SQL2 & "金額８,"
                            Insert_SQL2 = Insert_SQL2 & "金額９,"
                            Insert_SQL2 = Insert_SQL2 & "金額１０,"
                            Insert_SQL2 = Insert_SQL2 & "作成日) "
                            Insert_SQL2 = Insert_SQL2 & "VALUES( "
                            Insert_SQL2 = Insert_SQL2 & Val(Text_BukenCd.Text) & ","
                            ' Single quotes in the property name are doubled so the literal stays
                            ' intact. The type and lending labels are stored as the displayed
                            ' names, not their codes.
                            Insert_SQL2 = Insert_SQL2 & "'" & Replace(Label_BukenNm.Text, "'", "''") & "',"
                            Insert_SQL2 = Insert_SQL2 & "'" & Label_Syurui.Text & "',"
                            Insert_SQL2 = Insert_SQL2 & "'" & Label_Kasituke.Text & "',"
                            ' The contract number is stored as six digits, the area as 0000.00,
                            ' and each amount padded to nine digits.
                            Insert_SQL2 = Insert_SQL2 & "'" & Format(CULng(Me.DataGridViewEX1.Rows(i).Cells(0).Value), "000000") & "',"

                            Insert_SQL2 = Insert_SQL2 & Format(CDbl(Me.DataGridViewEX1.Rows(i).Cells(1).Value), "0000.00") & ","
                            Insert_SQL2 = Insert_SQL2 & "'" + Me.DataGridViewEX1.Rows(i).Cells(2).Value + "',"
                            Insert_SQL2 = Insert_SQL2 & Format(CDbl(Wk_Koumoku_Cd(0)), "000000000") & ","
                            Insert_SQL2 = Insert_SQL2 & Format(CDbl(Wk_Koumoku_Cd(1)), "000000000") & ","
                            Insert_SQL2 = Insert_SQL2 & Format(CDbl(Wk_Koumoku_Cd(2)), "000000000") & ","
                            Insert_SQL2 = Insert_SQL2 & Format(CDbl(Wk_Koumoku_Cd(3)), "000000000") & ","
                            Insert_SQL2 = Insert_SQL2 & Format(CDbl(Wk_Koumoku_Cd(4)), "000000000") & ","
                            Insert_SQL2 = Insert_SQL2 & Format(CDbl(Wk_Koumoku_Cd(5)), "000000000") & ","
                            Insert_SQL2 = Insert_SQL2 & Format(CDbl(Wk_Koumoku_Cd(6)), "000000000") & ","
                            Insert_SQL2 = Insert_SQL2 & Format(CDbl(Wk_Koumoku_Cd(7)), "000000000") & ","
                            Insert_SQL2 = Insert_SQL2 & Format(CDbl(Wk_Koumoku_Cd(8)), "000000000") & ","
                            Insert_SQL2 = Insert_SQL2 & Format(CDbl(Wk_Koumoku_Cd(9)), "000000000") & ","

                            Insert_SQL2 = Insert_SQL2 & "'" & WK_Ymd & "')"
                            ' A failed insert shows a message and returns False at once, leaving
                            ' the rows written so far in the table.
                            If MltIO.DbIndxMltKouFuc(DB_KBN, Insert_SQL2) = False Then
                                  Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(物件明細一覧表)")
                                  Return False
                            End If
                      Next
                      '        'ＤＢリードの終了
                      If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
                            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
                      Else
                            'ProgressBar 非表示
                            ToolStripProgressBar1.Visible = False
                            Return True
                      End If
                End If
          End If
          Return False
     End Function

End Class
