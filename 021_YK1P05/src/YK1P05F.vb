' Collects a property-code range and a wareki year and month, lists the rental contracts in force
' for that month per property detail row, then prints or previews a Crystal report built from that
' list. Load reads the INI settings and the system control and owner rows, and any missing value
' ends the program. F9 in either code box fills DataGridViewEX1 with property headers to pick
' from, and leaving the month box rebuilds the grid as the contract list through dsp_Gaido_yatin
' and Yatin_Gaido_SET. Entering 1 or 3 in Text_kaku then makes File_Rep_UP_Proc copy every grid
' row into the report table before the report is printed or shown. Grd_Dsp_No is the shared state
' that tells the grid handlers and the print step which of these stages the grid is in.
Imports GarneNo
Imports GaidoDsp
Imports CrystalDecisions.CrystalReports.Engine

Public Class YK1P05F

    '***  クリス・タルレポート関連　宣言
    Dim Rep_CryRep_Dir As String

    ''' <summary>
    ''' Joined to Rep_CryRep_Dir by plain concatenation when the report loads, so the CRYREP INI
    ''' value must end with a path separator.
    ''' </summary>
    Dim Rep_Name As String = "YK1P05P.rpt"
    ''' <summary>
    ''' Read from the PRNVEW INI key, but Text_kaku_LostFocus overwrites it from the confirmation
    ''' number (3 gives 1 for the viewer, anything else 0 for the printer). The INI value is
    ''' therefore only checked for being present at load.
    ''' </summary>
    Dim Rep_Vew_Kbn As String

    ''' <summary>
    ''' Both switches are reset on every form KeyDown and set to "ON" only when an arrow key moved
    ''' focus. The Leave handlers read them to skip defaulting and checks while the user is only
    ''' stepping through the boxes.
    ''' </summary>
    Dim Key_Up_Sw As String               '↑キー
    Dim Key_Dwn_Sw As String              '↓キー

    Private SysErrRog As New ClassErrRog
    Private Iniset As New GarneNo.ClassIni()
    Private clsNomal As New GarneNo.ClassChraTxt()
    Private clsNum As New GarneNo.ClassNumTxt()
    Private claComb As New GarneNo.ClassComboTxt()
    Private MstRead As New ClassDbIndxMSTRead                             ''M系　DB READ CLASS
    Private MltRead As New ClassDbIndxMltRade                             ''MLT系　DB READ CLASS
    Private MltRead1 As New ClassDbIndxMltRade                            ''MLT系　DB READ CLASS
    Private MstIO As New ClassDbIndxMSTKou                                ''M系　DB 更新（処理中）CLASS
    Private MltIO As New ClassDbIndxMltKou                                ''MLT系　DB 更新（処理中）CLASS

    Private OrgFormat As New ClassFormat()
    Private OrgMsgBox As New ClassMsgBox()
    Private DspYMDHMS As New ClassDspDateTime()
    Private DspGridSet As New ClassOrgGridSet()
    Private GaidoSet As New GaidoSetProc

    ''' <summary>
    ''' DB_KBN and DB_SET are passed unchanged to every read and update call on the DB classes.
    ''' </summary>
    Dim DB_KBN As String                        '列挙型取得変数 DbAccKbn.XXX
    Dim DB_SET As String                        '列挙型取得変数 DbSetumei.XXX
    '***  クリス・タルレポート関連　宣言
    Dim REP_SET As String                       '列挙型取得変数 DbSetumei.XXX
    ''' <summary>
    ''' ODBC_NM becomes the server name and REP_SET the database name of the report's first table
    ''' when the report is loaded.
    ''' </summary>
    Dim ODBC_NM As String
    Dim Cont_NM As String
    ''' <summary>
    ''' Captured once when the form is created, so the creation date written to the report is that
    ''' moment and not the time of printing.
    ''' </summary>
    Dim UP_YMD_TIME As Date = Now
    Dim UP_YMD As String                        '処理年月日
    Dim UP_TIME As String                       '処理時刻

    '***  各テーブルフィールドエリア
    Dim Ohnar_r() As String                     'オーナー基本情報エリア
    Dim SysCon_r() As String                    'システム基本情報エリア
    Dim read_YatNyu() As String                 '物件デｨテール２情報エリア
    Dim read_BUK() As String                    '物件デｨテール１情報エリア
    Dim read_TIH() As String                    '賃貸契約ヘッダー情報エリア
    Dim read_KEY() As String                    '契約者情報エリア

    Dim read_BTD1() As String                   'ガイドワーク項目

    ''' <summary>
    ''' Grid mode kept as a String. "31" means the grid lists property headers for the From code,
    ''' "32" the same for the To code, "99" means it holds the contract list ready to print, and "0"
    ''' or "" means no usable content. Integer assignments are stored as their text.
    ''' </summary>
    Dim Grd_Dsp_No As String                    'ガイドモード

    ''' <summary>
    ''' Filled from system control column 18 and subtracted from four-digit years to get the
    ''' two-digit years shown for contract periods and for the creation date.
    ''' </summary>
    Dim Kei_Seiyy As Integer                    '基本年月エリア転送域　年
    '***  ＩＮＩ関連情報
    Dim INI_FILE As String = "COMMON.INI"       'ＩＮＩファイル
    Dim PG_ID As String = "YK1P05"              'プログラムＩＤ
    Dim PG_NAME As String = "物件別契約状況一覧表"
    Dim Wareki_NM As String                     '元号名
    ''' <summary>
    ''' Added to the two-digit year typed in Text_YY to get the four-digit search year. Also
    ''' subtracted from the current year for the status-bar label.
    ''' </summary>
    Dim Wareki_Sta_yy As Integer                '基本年月エリア転送域　年

    Dim WK_Dsp_AREA As String                   '和暦年

    'タイマー値
    Dim Sys_date As Date = Now

    ''' <summary>
    ''' KeyPreview is set at load, so this runs before the focused control's own handlers. Outside
    ''' the grid, Enter and Down move focus forward and Up moves it backward, with Shift reversing
    ''' each. Ctrl combinations do nothing, and Escape ends the program even from inside the grid.
    ''' </summary>
    Private Sub YK1P05F_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Key_Dwn_Sw = ""
        Key_Up_Sw = ""
        ' The grid is left out so that its own row navigation and DataGridViewEX1_KeyDown keep
        ' Enter and the arrow keys.
        If Me.ActiveControl.Name <> "DataGridViewEX1" Then
            If e.KeyCode = Keys.Enter Then
                If e.Control Then
                Else
                    ' SelectNextControl takes the forward flag, then tab-stop-only, nested and
                    ' wrap, so focus wraps from the last box back to the first.
                    Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
                End If
            End If

            If e.KeyCode = Keys.Down Then
                If e.Control Then
                Else
                    Key_Dwn_Sw = "ON"
                    Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
                End If
            End If
            If e.KeyCode = Keys.Up Then
                If e.Control Then
                Else
                    Key_Up_Sw = "ON"
                    ' The forward flag is e.Shift, so a plain Up arrow moves backward and Shift+Up
                    ' moves forward.
                    Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
                End If
            End If
        End If
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If
    End Sub
    ''' <summary>
    ''' Marks the Enter character as handled after KeyDown has already moved focus, so the newly
    ''' focused control does not also process it.
    ''' </summary>
    Private Sub YK1P05F_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(13) Then                 'Enter
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Each INI key is read and checked in turn. The first empty value calls Application.Exit and
    ''' returns at once, so nothing after it runs with a blank setting.
    ''' </summary>
    Private Sub YK1P05F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
        '***  ＩＮＩ情報取得
        DB_KBN = Iniset.ComminiRard("DB_CAT")                      'ＩＮＩファイル　DB種類
        If DB_KBN = "" Then
            Application.Exit()
            Exit Sub
        End If
        DB_SET = Iniset.ComminiRard("DB_SET")       'ＩＮＩファイル　DB区分
        If DB_SET = "" Then
            Application.Exit()
            Exit Sub
        End If
        ODBC_NM = Iniset.ComminiRard("ODBC_NM")                    'ＩＮＩファイル　[データベース区分値に従うサーバー名
        If ODBC_NM = "" Then
            Application.Exit()
            Exit Sub
        End If
        REP_SET = Iniset.ComminiRard("RPT_DB")        'ＩＮＩファイル　DB区分
        If REP_SET = "" Then
            Application.Exit()
            Exit Sub
        End If

        Rep_CryRep_Dir = Iniset.ComminiRard("CRYREP")       'ＩＮＩファイル　オーナー関連処理 Crystal Report格納場所
        If Rep_CryRep_Dir = "" Then
            Application.Exit()
            Exit Sub
        End If

        Rep_Vew_Kbn = Iniset.ComminiRard("PRNVEW")       'ＩＮＩファイル　レポートVEW 区分
        If Rep_Vew_Kbn = "" Then
            Application.Exit()
            Exit Sub
        End If
        '***  システムコントロール情報取得
        Wareki_NM = Iniset.ComminiRard("Wareki")                            'ＩＮＩファイル　取得
        If Wareki_NM = "" Then
            Application.Exit()
            Exit Sub
        End If
        ' Val yields 0 for non-numeric text, so a non-numeric start year is rejected in the same
        ' way as a missing one.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))                 'ＩＮＩファイル　取得
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If

        ' WK_Dsp_AREA is a String, so the difference is first stored as text and then turned back
        ' into a number for formatting. For example, year 2024 with a start year of 2018 gives 6,
        ' and the label becomes the era name followed by "06".
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM + Format(CInt(WK_Dsp_AREA), "00")

        ' dsp_init reads the system control and owner rows, either of which can end the program,
        ' before the window title is set.
        Call dsp_init()
        Me.Text = PG_ID + "[" + PG_NAME + "] "
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Drops the first four characters of the date-time text from DspDateTimeFuc and puts the
        ' era label in front of the rest. The trailing spaces pad the status label.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA + Mid(DspYMDHMS.DspDateTimeFuc(), 5, 100) + "     "
    End Sub
    ''' <summary>
    ''' One shared clsNum serves every numeric box, so each Enter handler must bind it to its own
    ''' box and set the rules again. This box allows six digits with no comma, decimal point or
    ''' minus sign.
    ''' </summary>
    Private Sub Text_BukencD_F_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_F.Enter
        Call clsNum.SetText(Text_BukencD_F)
        clsNum.Comma = False
        clsNum.MaxLen = 6
        clsNum.UseDec = False   '小数点使用(True:可 , False:不可)
        clsNum.ZeroStart = True                     ' 0の初期値   ( True:表示 , False:非表示 )
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
        CrystalReportViewer1.Visible = False
    End Sub
    ''' <summary>
    ''' F9 lists the non-deleted property headers in the grid. On success the mode becomes "31", so
    ''' a pick in the grid writes into the From box. On failure the mode is cleared and focus stays
    ''' in the box.
    ''' </summary>
    Private Sub Text_BukencD_F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukencD_F.KeyDown
        Dim SqlQuery As String
        SqlQuery = ""
        If e.KeyCode = Keys.F9 Then                 'Ｆ９＝はい
            CrystalReportViewer1.Visible = False
            ' The grid is prepared by Gaido_Set before Tbl_Sel_Set_3 loads the query result into
            ' it and reports whether that worked.
            Call GaidoSet.Gaido_Set(DataGridViewEX1, 3)

            SqlQuery = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            SqlQuery = SqlQuery + " ORDER BY 物件コード,貸付区分"
            If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX1, DB_KBN, DB_SET, SqlQuery) = True Then
                ''物件・部屋番号設定
                Grd_Dsp_No = 31
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_BukencD_F.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' A blank From code becomes "000000", the lowest code, unless focus left by an arrow key.
    ''' </summary>
    Private Sub Text_BukencD_F_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_F.Leave
        If Key_Dwn_Sw = "ON" Or Key_Up_Sw = "ON" Then Exit Sub
        If Text_BukencD_F.Text = "" Then
            Text_BukencD_F.Text = "000000"
        End If
    End Sub
    Private Sub Text_BukencD_T_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_T.Enter
        Call clsNum.SetText(Text_BukencD_T)
        clsNum.Comma = False
        clsNum.MaxLen = 6
        clsNum.UseDec = False   '小数点使用(True:可 , False:不可)
        clsNum.ZeroStart = True                     ' 0の初期値   ( True:表示 , False:非表示 )
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
    End Sub
    ''' <summary>
    ''' Works like the From box, but sets mode "32", so a pick in the grid writes into the To box
    ''' and focus then moves on to the year.
    ''' </summary>
    Private Sub Text_BukencD_T_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukencD_T.KeyDown
        Dim SqlQuery As String
        SqlQuery = ""
        If e.KeyCode = Keys.F9 Then                 'Ｆ９＝はい
            CrystalReportViewer1.Visible = False
            Call GaidoSet.Gaido_Set(DataGridViewEX1, 3)
            SqlQuery = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "

            SqlQuery = SqlQuery + " ORDER BY 物件コード,貸付区分"
            If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX1, DB_KBN, DB_SET, SqlQuery) = True Then
                ''物件・部屋番号設定
                Grd_Dsp_No = 32
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_BukencD_T.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only Up skips this handler, so Down still defaults and checks here. A blank To code becomes
    ''' "999999", the highest code.
    ''' </summary>
    Private Sub Text_BukencD_T_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_T.Leave
        If Key_Up_Sw = "ON" Then Exit Sub
        If Text_BukencD_T.Text = "" Then
            Text_BukencD_T.Text = "999999"
        End If
        ' Compares the two boxes as strings, which matches numeric order only when both have the
        ' same length. For example, "5" counts as greater than "10".
        If Text_BukencD_F.Text > Text_BukencD_T.Text Then
            Text_BukencD_T.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The year box takes the two-digit wareki year that Yatin_Gaido_SET later adds to
    ''' Wareki_Sta_yy.
    ''' </summary>
    Private Sub Text_YY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY.Enter
        Call clsNum.SetText(Text_YY)
        clsNum.Comma = False
        clsNum.MaxLen = 2
        clsNum.UseDec = False   '小数点使用(True:可 , False:不可)
        clsNum.ZeroStart = True                     ' 0の初期値   ( True:表示 , False:非表示 )
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False

        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    ''' <summary>
    ''' A blank year defaults to "01".
    ''' </summary>
    Private Sub Text_YY_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY.Leave
        If Text_YY.Text = "" Then
            Text_YY.Text = "01"
        End If
    End Sub
    Private Sub Text_MM_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM.Enter
        Call clsNum.SetText(Text_MM)
        clsNum.Comma = False
        clsNum.MaxLen = 2
        clsNum.UseDec = False   '小数点使用(True:可 , False:不可)
        clsNum.ZeroStart = True                     ' 0の初期値   ( True:表示 , False:非表示 )
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    ''' <summary>
    ''' Leaving the month box is what builds the contract list. In order: an Up arrow or a blank
    ''' month does nothing; From greater than To clears To; a blank year sends focus back to it; a
    ''' month outside the range is cleared.
    ''' </summary>
    Private Sub Text_MM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM.Leave
        If Key_Up_Sw = "ON" Then Exit Sub

        If Text_MM.Text = "" Then Exit Sub

        If Text_BukencD_F.Text > Text_BukencD_T.Text Then
            Text_BukencD_T.Text = ""
            Text_BukencD_T.Focus()
            Exit Sub
        End If
        If Text_YY.Text = "" Then
            Text_YY.Focus()
            Exit Sub
        End If
        ' This is a string range check, so "1" passes because it sorts between "01" and "12",
        ' while "9" is rejected because it sorts after "12".
        If Text_MM.Text < "01" Or Text_MM.Text > "12" Then
            Text_MM.Text = ""
            Text_MM.Focus()
            Exit Sub
        End If

        If Text_BukencD_F.Text = "" Then
            Text_BukencD_F.Text = "000000"
        End If
        If Text_BukencD_T.Text = "" Then
            Text_BukencD_T.Text = "999999"
        End If

        ' The viewer is hidden, the columns are defined again, and then the rows are filled. An
        ' empty result sets mode "0" and clears the month. Any rows set mode "99", which is the
        ' only way printing is enabled.
        CrystalReportViewer1.Visible = False
        Call dsp_Gaido_yatin()
        Call Yatin_Gaido_SET()
        '対象データ無し
        If DataGridViewEX1.RowCount = 0 Then
            Grd_Dsp_No = 0
            Text_MM.Text = ""
            Text_MM.Focus()
            Exit Sub
        Else
            Grd_Dsp_No = 99
        End If
    End Sub

    ''' <summary>
    ''' The choice is cleared on every entry, so a previous 1 or 3 is never reused by accident. Only
    ''' one digit is allowed, with no leading zero shown.
    ''' </summary>
    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        Call clsNum.SetText(Text_kaku)
        clsNum.Comma = False
        clsNum.MaxLen = 1
        clsNum.UseDec = False   '小数点使用(True:可 , False:不可)
        clsNum.ZeroStart = False                     ' 0の初期値   ( True:表示 , False:非表示 )
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False
        Text_kaku.Text = ""
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：印刷　　　３＋Ｅｎｔｅｒ：レポートビュー                     Ｅｓｃ：終了"
        CrystalReportViewer1.Visible = False
    End Sub
    ''' <summary>
    ''' Printing or preview starts when the confirmation box loses focus, and only for "1" or "3".
    ''' It needs mode "99" from Text_MM_Leave, a valid code range and a successful rewrite of the
    ''' report table, and it stops at the first of these that fails.
    ''' </summary>
    Private Sub Text_kaku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus

        Dim Rep_Doc As New ReportDocument            'レポート格納エリア
        Dim Rep_LogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim Rep_ConnInfo As New CrystalDecisions.Shared.ConnectionInfo

        '***  確認Ｎｏチェック
        If Text_kaku.Text = "1" Or Text_kaku.Text = "3" Then
        Else
            CrystalReportViewer1.Visible = False
            Exit Sub
        End If

        If Text_BukencD_F.Text = "" Then
            Text_BukencD_F.Text = "000000"
        End If
        If Text_BukencD_T.Text = "" Then
            Text_BukencD_T.Text = "999999"
        End If
        ' These two checks only move focus and do not return, so processing goes on to the mode
        ' check below.
        If Text_YY.Text = "" Then
            Text_YY.Focus()
        End If
        If Text_MM.Text = "" Then
            Text_MM.Focus()
        End If

        '対象データ無し
        If Grd_Dsp_No <> "99" Then            '99:印刷データ有る場合
            Text_kaku.Focus()
            Exit Sub
        End If

        If Text_BukencD_F.Text > Text_BukencD_T.Text Then
            Text_BukencD_T.Text = ""
            Text_BukencD_T.Focus()
            Exit Sub
        End If

        ' The report table is emptied and refilled from the grid before the report loads, because
        ' the loaded report's first table is pointed at REP_SET on ODBC_NM.
        If File_Rep_UP_Proc() = False Then       '更新処理
            Text_kaku.Focus()
            Exit Sub
        End If

        '***  レポート出力
        If Text_kaku.Text = "3" Then
            Rep_Vew_Kbn = 1
        Else
            Rep_Vew_Kbn = 0
        End If

        ' Both branches load the same file and redirect only table 0 to REP_SET on ODBC_NM with an
        ' empty user and password, applied through ApplyLogOnInfo. The viewer branch shows the
        ' report on screen, and the other branch prints it.
        If Rep_Vew_Kbn = 1 Then
            CrystalReportViewer1.Visible = True
            Rep_Doc.Load(Rep_CryRep_Dir + Rep_Name)
            Rep_LogOnInfo = Rep_Doc.Database.Tables(0).LogOnInfo
            Rep_ConnInfo = Rep_Doc.Database.Tables(0).LogOnInfo.ConnectionInfo
            Rep_ConnInfo.DatabaseName = REP_SET
            Rep_ConnInfo.ServerName = ODBC_NM
            Rep_ConnInfo.UserID = ""
            Rep_ConnInfo.Password = ""
            Rep_Doc.Database.Tables(0).ApplyLogOnInfo(Rep_LogOnInfo)
            CrystalReportViewer1.Refresh()
            ' The viewer's current report is taken before it is replaced, so that it can be closed
            ' and disposed once the viewer no longer uses it. Repeated previews therefore do not
            ' leave earlier documents open.
            Dim Old_Rpt As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
            CrystalReportViewer1.ReportSource = Rep_Doc
            If Old_Rpt IsNot Nothing Then Old_Rpt.Close() : Old_Rpt.Dispose()
            CrystalReportViewer1.Focus()
        Else
            Rep_Doc.Load(Rep_CryRep_Dir + Rep_Name)
            Rep_LogOnInfo = Rep_Doc.Database.Tables(0).LogOnInfo
            Rep_ConnInfo = Rep_Doc.Database.Tables(0).LogOnInfo.ConnectionInfo
            Rep_ConnInfo.DatabaseName = REP_SET
            Rep_ConnInfo.ServerName = ODBC_NM
            Rep_ConnInfo.UserID = ""
            Rep_ConnInfo.Password = ""
            Rep_Doc.Database.Tables(0).ApplyLogOnInfo(Rep_LogOnInfo)
            ' Prints one copy, uncollated. Start and end pages of 0 print every page, and the
            ' document is closed and disposed afterwards.
            Rep_Doc.PrintToPrinter(1, False, 0, 0)
            Rep_Doc.Close()
            Rep_Doc.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' A click on a data row copies its column 0 into the box named by the mode and moves focus on.
    ''' Header clicks (row index -1) are ignored, and modes "0" and "99" do nothing here.
    ''' </summary>
    Private Sub DataGridViewEX1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick
        Dim RowIndex As Long
        ' The blank check must come first, because comparing "" with the number 31 below would
        ' raise a conversion error.
        If Grd_Dsp_No = "" Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub              ''**** 行の選択がない時は処理無し
        RowIndex = e.RowIndex

        '物件・部屋番号設定時
        If Grd_Dsp_No = 31 Then
            Text_BukencD_F.Text = DataGridViewEX1.Rows(RowIndex).Cells(0).Value
            Text_BukencD_T.Focus()
        End If

        '物件・部屋番号設定時
        If Grd_Dsp_No = 32 Then
            Text_BukencD_T.Text = DataGridViewEX1.Rows(RowIndex).Cells(0).Value
            Text_YY.Focus()
        End If
    End Sub
    Private Sub DataGridViewEX1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewEX1.Enter
        Labe_Memo.Text = "行を選択して下さい。　　　Ｆ９：行選択                                      Ｅｓｃ：終了"
    End Sub
    ''' <summary>
    ''' F9 picks the current row in the same way as a click. Enter and Tab only send focus back to
    ''' the box being filled and leave its value unchanged.
    ''' </summary>
    Private Sub DataGridViewEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX1.KeyDown
        Dim RowIndex As Long
        If Grd_Dsp_No = "" Then Exit Sub
        If e.KeyCode = Keys.F9 Then
            RowIndex = DataGridViewEX1.CurrentCell.RowIndex
            '物件・部屋番号設定時
            If Grd_Dsp_No = 31 Then
                Text_BukencD_F.Text = DataGridViewEX1.Rows(RowIndex).Cells(0).Value
                Text_BukencD_T.Focus()
            End If

            '物件・部屋番号設定時
            If Grd_Dsp_No = 32 Then
                Text_BukencD_T.Text = DataGridViewEX1.Rows(RowIndex).Cells(0).Value
                Text_YY.Focus()
            End If
        End If

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            '物件部屋番号から項目転送
            If Grd_Dsp_No = 31 Then
                Text_BukencD_F.Focus()
            End If

            '部屋番号から項目転送
            If Grd_Dsp_No = 32 Then
                Text_BukencD_T.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the system control row first, which sets Kei_Seiyy and the era label used later, then
    ''' the owner row. It then clears every input and places the viewer at (4,112), hidden.
    ''' </summary>
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        Call SysCon_tbl_read()
        Call Ohnar_tbl_read()

        Text_YY.Text = ""
        Text_MM.Text = ""

        Text_BukencD_F.Text = ""
        Text_BukencD_T.Text = ""

        Text_kaku.Text = ""
        CrystalReportViewer1.Location = New System.Drawing.Point(4, 112)
        CrystalReportViewer1.Visible = False
    End Sub
    ''' <summary>
    ''' Defines 16 columns. Columns 0–4 are shown, and columns 5–15 have width 0 and are hidden,
    ''' carrying values that File_Rep_UP_Proc reads by index. The hiding step looks the columns up
    ''' by the same header text given to Org_Grd_Hed. Any exception is swallowed, which can leave
    ''' the grid half set up.
    ''' </summary>
    Private Sub dsp_Gaido_yatin()
        Try
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 0, "物件名", 35, 350, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 1, "貸付区分", 35, 120, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 2, "契約№", 35, 100, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 3, "契約者名", 35, 150, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 4, "契約期間", 35, 260, "TEXT", "", "000")

            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 5, "物件ＣＤ", 35, 0, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 6, "貸付ＣＤ", 35, 0, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 7, "賃貸契約№", 35, 0, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 8, "更新回数", 35, 0, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 9, "種類", 35, 0, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 10, "貸付面積", 35, 0, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 11, "賃貸料", 35, 0, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 12, "契約者№", 35, 0, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 13, "使用者名", 35, 0, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 14, "契約期間FROM", 35, 0, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 15, "契約期間TO", 35, 0, "TEXT", "", "000")

            DataGridViewEX1.Columns("物件ＣＤ").Visible = False
            DataGridViewEX1.Columns("貸付ＣＤ").Visible = False
            DataGridViewEX1.Columns("賃貸契約№").Visible = False
            DataGridViewEX1.Columns("更新回数").Visible = False
            DataGridViewEX1.Columns("種類").Visible = False
            DataGridViewEX1.Columns("貸付面積").Visible = False
            DataGridViewEX1.Columns("賃貸料").Visible = False
            DataGridViewEX1.Columns("契約者№").Visible = False
            DataGridViewEX1.Columns("使用者名").Visible = False
            DataGridViewEX1.Columns("契約期間FROM").Visible = False
            DataGridViewEX1.Columns("契約期間TO").Visible = False

            DataGridViewEX1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            Call DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

            ' Sorting is turned off on every column, so rows stay in the order Yatin_Gaido_SET
            ' built them. File_Rep_UP_Proc inserts them in that order.
            DataGridViewEX1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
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

            DataGridViewEX1.AllowUserToDeleteRows = False

            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 0, 0, 2, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 1, 0, 2, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 2, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 3, 0, 2, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 4, 0, 1, 25)

            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 5, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 6, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 7, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 8, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 9, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 10, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 11, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 12, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 13, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 14, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 15, 0, 1, 25)

            DataGridViewEX1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            DataGridViewEX1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Walks every non-deleted detail-1 row in the code range and adds one grid row for each. It
    ''' fills the row from the property header (name, lending type, kind), detail 2 at position 1
    ''' (rent) and the contract headers that overlap the month. Each further matching contract adds
    ''' a row that repeats the property columns.
    ''' </summary>
    Private Sub Yatin_Gaido_SET()

        Dim WK_KAI As String                      '年
        Dim WK_SET As String                      '年月
        Dim WK_Key_b1 As String
        Dim WK_Key_b2 As String

        Dim i1 As Integer
        Dim i2 As Integer
        Dim i3 As Integer

        Dim SqlQuery As String

        Dim resdr As String()            '物件デｨテール１情報エリア
        Dim resdr1 As String()           '物件ヘッダー情報エリア
        Dim resdr2 As String()           '賃貸契約ヘッダー情報エリア
        Dim resdr3 As String()           '契約者情報エリア
        Dim resdr4 As String()           '物件デｨテール２情報エリア

        Dim X_YY As String
        Dim X_MM As String
        Dim X_DD As String
        Dim X_YY_T As String
        Dim X_MM_T As String
        Dim X_DD_T As String

        Dim W_ROW As Integer           ''印刷リスト行ＣＯＵＮＴ
        Dim Wk_CNT As Integer

        Dim WK_Buk_F As Long
        Dim WK_Buk_T As Long
        Dim WK_MM As Integer

        ' A From code, To code or month that is not an integer shows the no-data message and
        ' returns without touching the grid.
        If Not Long.TryParse(Text_BukencD_F.Text, WK_Buk_F) OrElse _
           Not Long.TryParse(Text_BukencD_T.Text, WK_Buk_T) OrElse _
           Not Integer.TryParse(Text_MM.Text, WK_MM) Then
            OrgMsgBox.MsgBoxSetFunc("SYS997", "該当条件のデータは存在しません。")
            Exit Sub
        End If

        SqlQuery = ""
        WK_KAI = ""
        WK_SET = ""
        WK_Key_b1 = ""
        WK_Key_b2 = ""
        W_ROW = 0
        i2 = 0
        i3 = 0
        Wk_CNT = 0
        '*** 物件情報抽出
        SqlQuery = "SELECT * FROM 物件デｨテール１情報 WHERE "
        SqlQuery = SqlQuery + " 物件コード >= " + CStr(WK_Buk_F) + " AND "
        SqlQuery = SqlQuery + " 物件コード <= " + CStr(WK_Buk_T) + " AND "
        SqlQuery = SqlQuery + " 物件削除日 = '00000000'"
        SqlQuery = SqlQuery + " ORDER BY 物件コード,物件区分,貸付区分,契約№"

        ' The open call's result is only checked for EOF or ERR, and the data rows come from
        ' DbIndxMltReadFuc. The marker index i1 taken here is reused for every row read, so the
        ' code expects rows of the same length.
        resdr = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SqlQuery, "物件デｨテール１情報")

        i1 = resdr.Length - 1
        If resdr(i1) = "EOF" Or resdr(i1) = "ERR" Then
            OrgMsgBox.MsgBoxSetFunc("SYS997", "該当条件のデータは存在しません。")
            DataGridViewEX1.RowCount = W_ROW
            Exit Sub
        End If
        DataGridViewEX1.RowCount = W_ROW
        ' Builds the search month as yyyymm. For example, year "05", Wareki_Sta_yy 2018 and month
        ' 4 give 2023 and WK_SET "202304". The "00" format leaves four-digit years unchanged.
        WK_KAI = CInt(Text_YY.Text) + Wareki_Sta_yy
        WK_SET = Format(CInt(WK_KAI), "00") + Format(WK_MM, "00")
        Do Until resdr(i1) = "EOF" Or resdr(i1) = "ERR"
            resdr = MltRead.DbIndxMltReadFuc(DB_KBN)
            If resdr(i1) = "EOF" Or resdr(i1) = "ERR" Then
                Exit Do
            End If
            W_ROW = W_ROW + 1                               'レコード数加算
            DataGridViewEX1.RowCount = W_ROW                'リストＢＯＸ行数設定

            '物件ヘッダー情報取得
            SqlQuery = "SELECT * FROM 物件ヘッダー情報 WHERE "
            ' CLng followed by CStr turns each key into plain digits without leading zeros before
            ' it goes into the SQL text. A non-numeric field raises an error here.
            SqlQuery = SqlQuery + " 物件コード = " + CStr(CLng(resdr(0))) + " AND "
            SqlQuery = SqlQuery + " 物件区分 = " + CStr(CLng(resdr(1))) + " AND "
            SqlQuery = SqlQuery + " 貸付区分 = " + CStr(CLng(resdr(2)))

            resdr1 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlQuery, "物件ヘッダー情報", "物件ヘッダー情報")
            i2 = resdr1.Length - 1
            If resdr1(i2) <> "EOF" And resdr1(i2) <> "ERR" Then
            Else
                ' A missing or failed header read ends the outer loop. The row just added stays
                ' blank and the remaining detail rows are not listed.
                Exit Do
            End If

            DataGridViewEX1(0, W_ROW - 1).Value = resdr1(3)      '物件名
            DataGridViewEX1(1, W_ROW - 1).Value = ""            '貸付区分
            DataGridViewEX1(10, W_ROW - 1).Value = resdr(4)     '貸付面積

            ' Header column 1 with column 2 selects the lending label: (1,1) gives 部屋, (1,2) or
            ' column 1 = 2 gives 駐車場, 3 gives 土地, and anything else leaves it blank.
            If resdr1(1) = 1 And resdr1(2) = 1 Then
                DataGridViewEX1(1, W_ROW - 1).Value = "部屋"      '貸付区分
            ElseIf resdr1(1) = 1 And resdr1(2) = 2 Then
                DataGridViewEX1(1, W_ROW - 1).Value = "駐車場"      '貸付区分
            ElseIf resdr1(1) = 2 Then
                DataGridViewEX1(1, W_ROW - 1).Value = "駐車場"      '貸付区分
            ElseIf resdr1(1) = 3 Then
                DataGridViewEX1(1, W_ROW - 1).Value = "土地"      '貸付区分
            End If

            DataGridViewEX1(9, W_ROW - 1).Value = ""             '種類
            ' Kind codes 1 to 9 map to labels, and any other value leaves the kind column blank.
            Select Case (resdr1(10))           '種類
                Case 1                    'アパート
                    DataGridViewEX1(9, W_ROW - 1).Value = "アパート"      '種類
                Case 2
                    DataGridViewEX1(9, W_ROW - 1).Value = "貸マンション"      '種類
                Case 3
                    DataGridViewEX1(9, W_ROW - 1).Value = "駐車場"      '種類
                Case 4
                    DataGridViewEX1(9, W_ROW - 1).Value = "貸農園"      '種類
                Case 5
                    DataGridViewEX1(9, W_ROW - 1).Value = "貸地"      '種類
                Case 6
                    DataGridViewEX1(9, W_ROW - 1).Value = "貸店舗"      '種類
                Case 7
                    DataGridViewEX1(9, W_ROW - 1).Value = "貸事務所"      '種類
                Case 8
                    DataGridViewEX1(9, W_ROW - 1).Value = "貸家"      '種類
                Case 9
                    DataGridViewEX1(9, W_ROW - 1).Value = "貸間"      '種類
            End Select

            ' The contract number is padded to six digits, so 42 becomes "000042".
            DataGridViewEX1(2, W_ROW - 1).Value = Format(CLng(resdr(3)), "000000")        '契約№

            DataGridViewEX1(5, W_ROW - 1).Value = resdr1(0)        '物件コード
            DataGridViewEX1(6, W_ROW - 1).Value = resdr1(2)        '貸付区分

            SqlQuery = "SELECT * FROM 物件デｨテール２情報 WHERE "
            SqlQuery = SqlQuery + " 物件コード = " + CStr(CLng(resdr(0))) + " AND "
            SqlQuery = SqlQuery + " 物件区分 = " + CStr(CLng(resdr(1))) + " AND "
            SqlQuery = SqlQuery + " 貸付区分 = " + CStr(CLng(resdr(2))) + " AND "
            SqlQuery = SqlQuery + " 契約№ = " + CStr(CLng(resdr(3))) + " AND "
            SqlQuery = SqlQuery + " 表示位置 = 1 "

            ' Only the detail-2 row at display position 1 is read. Its column 7 becomes the rent,
            ' and 0 is used when no row is found or the read fails.
            resdr4 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlQuery, "物件デｨテール２情報", "")

            i2 = resdr4.Length - 1
            If resdr4(i2) <> "EOF" And resdr4(i2) <> "ERR" Then
                DataGridViewEX1(11, W_ROW - 1).Value = resdr4(7)
            Else
                DataGridViewEX1(11, W_ROW - 1).Value = 0
            End If

            '賃貸契約ヘッダー情報取得
            SqlQuery = "SELECT * FROM 賃貸契約ヘッダー情報 WHERE "
            SqlQuery = SqlQuery + " 物件コード = " + CStr(CLng(resdr(0))) + " AND "
            SqlQuery = SqlQuery + " 物件区分 = " + CStr(CLng(resdr(1))) + " AND "
            SqlQuery = SqlQuery + " 貸付区分 = " + CStr(CLng(resdr(2))) + " AND "
            SqlQuery = SqlQuery + " 契約№ = " + CStr(CLng(resdr(3))) + " AND "
            ' yyyymmdd strings are compared. A contract is kept if it spans WK_SET+"99" or
            ' WK_SET+"01". With "202304", a contract from 20230410 to 20230420 matches neither
            ' pair.
            SqlQuery = SqlQuery + " ((契約期間FROM <= '" + WK_SET + "99' AND "
            SqlQuery = SqlQuery + " 契約期間TO >= '" + WK_SET + "99') OR "
            SqlQuery = SqlQuery + " (契約期間FROM <= '" + WK_SET + "01' AND "
            SqlQuery = SqlQuery + " 契約期間TO >= '" + WK_SET + "01')) "

            ' A second reader, MltRead1, is used so that this inner cursor leaves the outer
            ' MltRead cursor over the detail rows untouched.
            resdr2 = MltRead1.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SqlQuery, "賃貸契約ヘッダー情報")

            i3 = resdr2.Length - 1
            ' Counts the contracts accepted for this detail row. The first one fills the row
            ' already added, and each later one adds a new row.
            Wk_CNT = 0
            Do Until resdr2(i2) = "EOF" Or resdr2(i2) = "ERR"
                resdr2 = MltRead1.DbIndxMltReadFuc(DB_KBN)
                If resdr2(i3) = "EOF" Or resdr2(i3) = "ERR" Then
                    Exit Do
                End If

                ' A contract is used only when its column 13 is "00000000" or on or after the
                ' first day of the month. With WK_SET "202304" that means "20230401" or later.
                If (resdr2(13) <> "00000000" And resdr2(13) >= WK_SET + "01") Or resdr2(13) = "00000000" Then
                    If Wk_CNT = 0 Then
                        Wk_CNT = Wk_CNT + 1
                    Else
                        W_ROW = W_ROW + 1                               'レコード数加算
                        DataGridViewEX1.RowCount = W_ROW                'リストＢＯＸ行数設定
                        ' Only name, lending label, contract number, property code and lending
                        ' code are copied. Kind, area and rent stay empty on added rows.
                        DataGridViewEX1(0, W_ROW - 1).Value = DataGridViewEX1(0, W_ROW - 2).Value
                        DataGridViewEX1(1, W_ROW - 1).Value = DataGridViewEX1(1, W_ROW - 2).Value
                        DataGridViewEX1(2, W_ROW - 1).Value = DataGridViewEX1(2, W_ROW - 2).Value
                        DataGridViewEX1(5, W_ROW - 1).Value = DataGridViewEX1(5, W_ROW - 2).Value
                        DataGridViewEX1(6, W_ROW - 1).Value = DataGridViewEX1(6, W_ROW - 2).Value
                    End If

                    ' The first six characters (yyyymm) of the contract FROM and TO are compared
                    ' with WK_SET. For example, 20220815 to 20240814 gives "202208" <= "202304" <=
                    ' "202408", so the contractor is read.
                    WK_Key_b1 = Mid(resdr2(9), 1, 6)
                    WK_Key_b2 = Mid(resdr2(10), 1, 6)

                    If WK_Key_b1 <= WK_SET And WK_Key_b2 >= WK_SET Then

                        '契約者情報取得
                        SqlQuery = "SELECT * FROM 契約者情報 WHERE "
                        ' The contractor number comes from contract column 2, passed through CLng,
                        ' so non-numeric text raises an error.
                        SqlQuery = SqlQuery + " 契約者№ = " + CStr(CLng(resdr2(2)))

                        resdr3 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlQuery, "契約者情報", "")
                        i2 = resdr3.Length - 1
                        DataGridViewEX1(14, W_ROW - 1).Value = ""
                        DataGridViewEX1(15, W_ROW - 1).Value = ""

                        If resdr3(i2) <> "EOF" And resdr3(i2) <> "ERR" Then
                            DataGridViewEX1(3, W_ROW - 1).Value = resdr3(1)            '契約者名
                            DataGridViewEX1(12, W_ROW - 1).Value = Format(CLng(resdr3(0)), "000000")        '契約者№
                            DataGridViewEX1(13, W_ROW - 1).Value = resdr2(18)        '使用者

                            ' Turns the four-digit year into a two-digit one by subtracting
                            ' Kei_Seiyy and keeps month and day as they are. With Kei_Seiyy 2018,
                            ' "20220815" shows as "04/08/15". Column 4 uses the SysCon_r(16)
                            ' prefix and slashes; columns 14 and 15 use SysCon_r(17) and 年月日 for
                            ' the report.
                            X_YY = Mid(resdr2(9), 1, 4)
                            X_YY = CInt(X_YY) - Kei_Seiyy
                            X_YY = Format(CInt(X_YY), "00")
                            X_MM = Mid(resdr2(9), 5, 2)
                            X_DD = Mid(resdr2(9), 7, 8)
                            DataGridViewEX1(4, W_ROW - 1).Value = SysCon_r(16) + X_YY + "/" + X_MM + "/" + X_DD + " ～ "

                            X_YY_T = Mid(resdr2(10), 1, 4)
                            X_YY_T = CInt(X_YY_T) - Kei_Seiyy
                            X_YY_T = Format(CInt(X_YY_T), "00")
                            X_MM_T = Mid(resdr2(10), 5, 2)
                            X_DD_T = Mid(resdr2(10), 7, 8)
                            DataGridViewEX1(4, W_ROW - 1).Value = DataGridViewEX1(4, W_ROW - 1).Value + _
                                                                    SysCon_r(16) + X_YY_T + "/" + X_MM_T + "/" + X_DD_T

                            X_YY = Mid(resdr2(9), 1, 4)
                            X_YY = CInt(X_YY) - Kei_Seiyy
                            X_YY = Format(CInt(X_YY), "00")
                            X_MM = Mid(resdr2(9), 5, 2)
                            X_DD = Mid(resdr2(9), 7, 8)
                            DataGridViewEX1(14, W_ROW - 1).Value = SysCon_r(17) + X_YY + "年" + X_MM + "月" + X_DD + "日 ～ "

                            X_YY_T = Mid(resdr2(10), 1, 4)
                            X_YY_T = CInt(X_YY_T) - Kei_Seiyy
                            X_YY_T = Format(CInt(X_YY_T), "00")
                            X_MM_T = Mid(resdr2(10), 5, 2)
                            X_DD_T = Mid(resdr2(10), 7, 8)
                            DataGridViewEX1(15, W_ROW - 1).Value = SysCon_r(17) + X_YY_T + "年" + X_MM_T + "月" + X_DD_T + "日"
                        Else
                            DataGridViewEX1(3, W_ROW - 1).Value = ""            '契約者名
                            DataGridViewEX1(12, W_ROW - 1).Value = ""            '契約者№
                            DataGridViewEX1(13, W_ROW - 1).Value = ""            '使用者
                        End If
                    Else
                        DataGridViewEX1(3, W_ROW - 1).Value = ""            '契約者名
                        DataGridViewEX1(4, W_ROW - 1).Value = ""            '契約期間
                        DataGridViewEX1(12, W_ROW - 1).Value = ""            '契約者№
                        DataGridViewEX1(13, W_ROW - 1).Value = ""            '使用者
                    End If
                    ' The contract number and renewal count are stored for every accepted
                    ' contract, including those whose months fell outside the range check.
                    DataGridViewEX1(7, W_ROW - 1).Value = resdr2(0)        '賃貸契約№
                    DataGridViewEX1(8, W_ROW - 1).Value = resdr2(1)        '更新回数
                End If
            Loop
        Loop
    End Sub

    ''' <summary>
    ''' Reads the single owner row with key 1. A missing row or a read error calls Application.Exit,
    ''' which returns to the caller, so dsp_init finishes before the form closes.
    ''' </summary>
    Private Sub Ohnar_tbl_read()
        Dim SqlQuery As String
        Dim i1 As Integer

        SqlQuery = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"

        Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlQuery, "オーナー基本情報", "オーナー基本情報は存在しません。")
        i1 = Ohnar_r.Length - 1
        If Ohnar_r(i1) <> "EOF" And Ohnar_r(i1) <> "ERR" Then
        Else
            '存在しない場合 OR 読込みエラーの場合
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Reads the single system control row with key 1. Column 17 becomes the label used in the
    ''' report heading, and column 18 becomes Kei_Seiyy through CInt, which raises an error if it is
    ''' not numeric.
    ''' </summary>
    Private Sub SysCon_tbl_read()
        Dim SqlQuery As String
        Dim i1 As Integer

        SqlQuery = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"

        SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlQuery, "システムコントロール情報", "システムコントロール情報は存在しません。")
        i1 = SysCon_r.Length - 1
        If SysCon_r(i1) <> "EOF" And SysCon_r(i1) <> "ERR" Then
            Labe_NyuRekiNM.Text = SysCon_r(17)
            Kei_Seiyy = CInt(SysCon_r(18))                                '基準年月エリア転送域　年

        Else
            '存在しない場合 OR 読込みエラーの場合
            Application.Exit()

        End If
    End Sub
    ''' <summary>
    ''' Empties the report table, opens an update connection, inserts one row per grid row in grid
    ''' order and closes the connection. It returns False at the first failure and True otherwise.
    ''' Inserts already made before a failure remain, and the progress bar stays visible.
    ''' </summary>
    Private Function File_Rep_UP_Proc()
        Dim WK_NO As Long

        Dim WK_RDP_NO As Long

        Dim SqlQuery As String
        Dim SqlQuery1 As String
        Dim WK_Keiyuan_No As String

        Dim WK_Nenn As String                       '年月
        Dim WK_Shimeiy1m As String                       '作成日

        WK_NO = 0

        WK_RDP_NO = 0
        WK_Keiyuan_No = ""

        SqlQuery = ""
        SqlQuery1 = ""
        WK_Nenn = ""
        WK_Shimeiy1m = ""

        '対象レコードカウント取得
        WK_RDP_NO = DataGridViewEX1.RowCount - 1

        SqlQuery = ""

        SqlQuery = "DELETE FROM 物件別契約状況一覧表"

        ' The literal text "RPT_DB" is passed as the set name here, not the REP_SET value read
        ' from the INI key of that name.
        If MstIO.DbIndxMSTKouFuc(DB_KBN, "RPT_DB", SqlQuery) = False Then
            MsgBox("異常発生,更新されませんでした。")
            Return False
        End If
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, "RPT_DB") = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(レポート出力)")
            Return False
        End If
        ToolStripProgressBar1.Maximum = WK_RDP_NO
        ToolStripProgressBar1.Visible = True

        '***  帳票項目設定
        WK_Nenn = Labe_NyuRekiNM.Text + Text_YY.Text + "年" + Text_MM.Text + "月現在"
        ' The creation date uses the form-creation time minus Kei_Seiyy. For example, 2024/05/20
        ' with Kei_Seiyy 2018 gives "06/05/20".
        WK_Shimeiy1m = Format(CInt(Format(UP_YMD_TIME.Year, "0000") - Kei_Seiyy), "00") + "/" + _
                        Format(UP_YMD_TIME.Month, "00") + "/" + _
                        Format(UP_YMD_TIME.Day, "00")

        Do Until WK_NO > WK_RDP_NO

            ' The contract period text (columns 14 and 15 joined) is written only when a
            ' contractor number was found. Otherwise the period is blank.
            If DataGridViewEX1.Rows(WK_NO).Cells(12).Value = "" Then
                WK_Keiyuan_No = ""
            Else
                WK_Keiyuan_No = DataGridViewEX1.Rows(WK_NO).Cells(14).Value + DataGridViewEX1.Rows(WK_NO).Cells(15).Value
            End If

            ToolStripProgressBar1.Value = WK_NO
            '***  帳票項目設定
            SqlQuery1 = ""
            SqlQuery1 = "INSERT INTO 物件別契約状況一覧表( "
            SqlQuery1 = SqlQuery1 + "年月,"
            SqlQuery1 = SqlQuery1 + "物件コード,"
            SqlQuery1 = SqlQuery1 + "物件名称,"
            SqlQuery1 = SqlQuery1 + "種類,"
            SqlQuery1 = SqlQuery1 + "貸付区分,"
            SqlQuery1 = SqlQuery1 + "契約№,"
            SqlQuery1 = SqlQuery1 + "貸付面積,"
            SqlQuery1 = SqlQuery1 + "賃貸料,"

            SqlQuery1 = SqlQuery1 + "契約者№,"
            SqlQuery1 = SqlQuery1 + "契約者名,"
            SqlQuery1 = SqlQuery1 + "使用者名,"

            SqlQuery1 = SqlQuery1 + "契約期間,"
            SqlQuery1 = SqlQuery1 + "作成日) "
            SqlQuery1 = SqlQuery1 + "VALUES("

            ' Single quotes in text values are doubled. The property code and contract number are
            ' padded to six digits.
            SqlQuery1 = SqlQuery1 + "'" + Replace(CStr(OrgFormat.StrHanZenFunc(WK_Nenn, 20)), "'", "''") + "',"
            SqlQuery1 = SqlQuery1 + "'" + Format(CLng(DataGridViewEX1.Rows(WK_NO).Cells(5).Value), "000000") + "',"
            SqlQuery1 = SqlQuery1 + "'" + Replace(CStr(DataGridViewEX1.Rows(WK_NO).Cells(0).Value), "'", "''") + "',"

            SqlQuery1 = SqlQuery1 + "'" + Replace(CStr(DataGridViewEX1.Rows(WK_NO).Cells(9).Value), "'", "''") + "',"
            SqlQuery1 = SqlQuery1 + "'" + Replace(CStr(DataGridViewEX1.Rows(WK_NO).Cells(1).Value), "'", "''") + "',"
            SqlQuery1 = SqlQuery1 + "'" + Format(CLng(DataGridViewEX1.Rows(WK_NO).Cells(2).Value), "000000") + "',"

            ' Area and rent are converted with CDec and written in the invariant culture, so the
            ' decimal separator is always "." whatever the machine's locale.
            SqlQuery1 = SqlQuery1 + CDec(DataGridViewEX1.Rows(WK_NO).Cells(10).Value).ToString(System.Globalization.CultureInfo.InvariantCulture) + ","
            SqlQuery1 = SqlQuery1 + CDec(DataGridViewEX1.Rows(WK_NO).Cells(11).Value).ToString(System.Globalization.CultureInfo.InvariantCulture) + ","

            SqlQuery1 = SqlQuery1 + "'" + Replace(CStr(DataGridViewEX1.Rows(WK_NO).Cells(12).Value), "'", "''") + "',"
            SqlQuery1 = SqlQuery1 + "'" + Replace(CStr(DataGridViewEX1.Rows(WK_NO).Cells(3).Value), "'", "''") + "',"
            SqlQuery1 = SqlQuery1 + "'" + Replace(CStr(DataGridViewEX1.Rows(WK_NO).Cells(13).Value), "'", "''") + "',"

            SqlQuery1 = SqlQuery1 + "'" + Replace(WK_Keiyuan_No, "'", "''") + "',"

            SqlQuery1 = SqlQuery1 + "'" + WK_Shimeiy1m + "')"

            ' Each insert runs on the connection opened above. A failure shows the message and
            ' returns False.
            If MltIO.DbIndxMltKouFuc(DB_KBN, SqlQuery1) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(不動産取得収入内訳表)")
                Return False
            End If
            WK_NO = WK_NO + 1
        Loop
        ' The connection is closed only after every row has been inserted, and a close failure
        ' also returns False.
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Return False
        End If
        '***  終了処理
        ToolStripProgressBar1.Visible = False

        Return True


    End Function

End Class
