' Records one received rent payment for a contract holder and billing month, splitting it across
' that month's scheduled items and writing the result back to the database. Load reads four INI
' settings and, through dsp_init, the system control and owner records; any missing value ends the
' application. The user fills the header fields in order. Leaving the 何月分 month runs dsp_Grid,
' which lays the schedule out in DataGridViewEXA1 with row and column totals that CellEndEdit
' keeps current. Typing 1 in the confirm field runs File_INS_UP_Proc once both totals agree. The
' key handlers set the switch fields Key_Up_Sw, Key_Dwn_Sw and F9_Sw, and the Leave handlers read
' them; Grd_Dsp_No records which lookup DataGridViewEX2 is showing after F9 or F5.
Option Explicit On

Public Class YK1I01F

    ''' <summary>
    ''' These helpers are created once with the form and shared by every handler. The Enter handlers
    ''' re-point the single clsNum at whichever text box gains focus and set that box's own digit
    ''' rules.
    ''' </summary>
    Dim SysErrRog As New GarneNo.ClassErrRog
    Dim Iniset As New GarneNo.ClassIni
    Dim clsNomal As New GarneNo.ClassChraTxt
    Dim clsNum As New GarneNo.ClassNumTxt
    Dim claComb As New GarneNo.ClassComboTxt
    Dim MstRead As New GarneNo.ClassDbIndxMSTRead
    ''' <summary>
    ''' MltRead keeps a multi-row query open between its open call and each next-row call, so
    ''' dsp_Grid, Yatin_Gaido_SET and File_INS_UP_Proc each open and step through their own query.
    ''' Like MstRead's results, its arrays are treated as empty when the last element is "EOF" or
    ''' "ERR".
    ''' </summary>
    Dim MltRead As New GarneNo.ClassDbIndxMltRade
    Dim MstIO As New GarneNo.ClassDbIndxMSTKou
    ''' <summary>
    ''' MltIO is used only in File_INS_UP_Proc. The order there is open, then the INSERT and UPDATE
    ''' statements, then close.
    ''' </summary>
    Dim MltIO As New GarneNo.ClassDbIndxMltKou
    Dim OrgFormat As New GarneNo.ClassFormat
    Dim OrgMsgBox As New GarneNo.ClassMsgBox
    Dim DspYMDHMS As New GarneNo.ClassDspDateTime
    Dim DspGridSet As New GarneNo.ClassOrgGridSet
    Dim GaidoSet As New GaidoDsp.GaidoSetProc

    '-------------------------------------------------------------------------------
    '  変数定義
    '-------------------------------------------------------------------------------
    Dim Grd_Dsp_No As String              'ガイド・グリッド起動元
    ''' <summary>
    ''' Owner record loaded by Ohnar_tbl_read. Only field 11 is read, as the earliest payment date
    ''' Text_DD_Leave accepts.
    ''' </summary>
    Dim Ohnar_r() As String               'オーナー基本情報構造体
    ''' <summary>
    ''' System control record loaded by SysCon_tbl_read. Field 17 feeds both era labels, field 18
    ''' becomes Kei_Seiyy, and field 21 seeds the next 家賃収入№ in File_INS_UP_Proc.
    ''' </summary>
    Dim SysCon_r() As String              'システムコントロール情報構造体
    ''' <summary>
    ''' Offset added to every two-digit year typed on the screen to get a four-digit year, and
    ''' subtracted again for guide headers. For example "05" plus 2018 gives 2023.
    ''' </summary>
    Dim Kei_Seiyy As Integer              '計上対象年
    Dim DB_KBN As String                  'データベース区分
    Dim DB_SET As String                  'データベース先
    ''' <summary>
    ''' Set by the field initializer when the form is created and never reassigned. Every save in
    ''' one session therefore stamps the same UPD date and time.
    ''' </summary>
    Dim UP_YMD_TIME As Date = Date.Now    'システム現在年月日
    Dim UP_YMD As String                  'UPD年月日
    Dim UP_TIME As String                 'UPD時間
    Dim Nyu_YYYYMMDD As String            '入金年月日
    Dim TinRyo_YYYYMM As String
    ''' <summary>
    ''' Set to "ON" by the form's KeyDown for arrow moves and cleared at the start of every key
    ''' press. Leave handlers use them to tell an arrow move from an Enter move.
    ''' </summary>
    Dim Key_Up_Sw As String
    Dim Key_Dwn_Sw As String
    ''' <summary>
    ''' "ON" only after dsp_Grid has filled the detail grid. dsp_init and the 何月分 month Enter reset
    ''' it, and CellEndEdit does nothing while it is empty.
    ''' </summary>
    Dim dsp_Grid_Sw As String             '家賃収入入力データグリッド表示
    ''' <summary>
    ''' Set when F9 is pressed in 契約者№, so that the Leave caused by moving focus into the guide
    ''' skips the lookup.
    ''' </summary>
    Dim F9_Sw As String

    '定数定義
    Dim INI_FILE As String = "COMMON.INI"         '共通ＩＮＩファイル名
    ''' <summary>
    ''' PG_ID and PG_NAME make up the window title set at the end of Load.
    ''' </summary>
    Dim PG_ID As String = "YK1I01"                'プログラムＩＤ
    Dim PG_NAME As String = "入金入力（登録）"    'プログラム名
    ''' <summary>
    ''' Fixed when the form is created and read once, in Load, to derive the era year for the status
    ''' bar.
    ''' </summary>
    Dim Sys_date As Date = Date.Now

    ''' <summary>
    ''' Era name and start year come from the INI file. Load combines them into WK_Dsp_AREA, the
    ''' prefix the timer puts in front of the clock text.
    ''' </summary>
    Dim Wareki_NM As String
    Dim Wareki_Sta_yy As Integer
    Dim WK_Dsp_AREA As String

    '---------------------------------------------------------------------------------
    ' 変数定義
    '---------------------------------------------------------------------------------
    Dim colNo As Integer
    Dim rowNo As Integer
    ''' <summary>
    ''' Editing control of the detail cell being edited. It carries the digit filter from
    ''' EditingControlShowing until CellEndEdit detaches it.
    ''' </summary>
    Dim TextEditCtrl As DataGridViewTextBoxEditingControl
    ''' <summary>
    ''' dsp_Grid stores the schedule grand total here without separators, for example 85000.
    ''' </summary>
    Dim Grid_Goukei As String = ""


    '----------------------------------------------------------------------------------------
    ' キーアップ
    ' キーダウン処理
    '----------------------------------------------------------------------------------------
    Private Sub YK1I01F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Both switches are cleared on every key press, so a switch set by an earlier arrow key
        ' cannot affect a later Enter move.
        Key_Up_Sw = ""
        Key_Dwn_Sw = ""
        ' The two grids are excluded so Enter and arrow keys keep their grid behaviour. Because
        ' KeyPreview is on, this runs before the focused control's own KeyDown.
        If Me.ActiveControl.Name <> "DataGridViewEXA1" And Me.ActiveControl.Name <> "DataGridViewEX2" And Me.ActiveControl.Name <> "" Then
            If e.KeyCode = System.Windows.Forms.Keys.Enter Then
                If e.Control = False Then
                    ' Enter moves to the next tab stop and Shift+Enter to the previous one.
                    ' Ctrl+Enter is left to the control.
                    Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
                End If
            End If
            If e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
                If e.Control = False Then
                    Key_Dwn_Sw = "ON"
                    ' Right and Down move forward, and pressing Shift with them reverses the
                    ' direction.
                    Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
                End If
            End If
            If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Then
                If e.Control = False Then
                    Key_Up_Sw = "ON"
                    ' e.Shift is passed as the forward flag, so Left and Up move back while
                    ' Shift+Left moves forward.
                    Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
                End If
            End If
        End If
        ' Escape ends the application from any control, grids included, without saving the entry
        ' in progress.
        If e.KeyCode = Keys.Escape Then
            Call Application.Exit()
        End If
    End Sub

    '----------------------------------------------------------------------------------------
    ' キープレス処理
    ' Enterキー入力は無効とする
    '----------------------------------------------------------------------------------------
    Private Sub YK1I01F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The carriage-return character is swallowed so the focused text box does not receive it
        ' after KeyDown has already moved focus.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    '-----------------------------------------------------------------------------------
    ' フォームロード処理
    ' コントロール項目の初期設定および初期データの取得・表示
    '-----------------------------------------------------------------------------------
    Private Sub YK1I01F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'キープレビュー
        Me.KeyPreview = True

        Dim yy As Integer
        'データベース区分取得
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        If DB_KBN = "" Then
            Call Application.Exit()
            Exit Sub
        End If

        'データベース先取得
        DB_SET = Iniset.ComminiRard("DB_SET")
        If DB_SET = "" Then
            Call Application.Exit()
            Exit Sub
        End If

        'システム基準日

        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then
            Call Application.Exit()
            Exit Sub
        End If
        ' Val returns 0 for a missing or non-numeric value, so both cases count as missing.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then
            Call Application.Exit()
            Exit Sub
        End If
        ' Example: a system year of 2030 with a start year of 2019 gives 11, shown as the era name
        ' followed by "11". A result of 1 becomes "01".
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")

        ' Called with its default of 0, dsp_init clears every field, reads the system control and
        ' owner records and lays out the detail grid. It needs DB_KBN and DB_SET, which are set
        ' above.
        Call dsp_init()
        'タイトル表示
        Me.Text = PG_ID & "[" & PG_NAME & "] "
    End Sub

    '----------------------------------------------------------------------------------------
    ' システム時間表示
    '----------------------------------------------------------------------------------------
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' The first four characters of DspDateTimeFuc's text are dropped and the era prefix takes
        ' their place. The trailing spaces pad the status label.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA + Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) & "     "
    End Sub

    '----------------------------------------------------------------------------------------
    ' ガイド入金口座マスタから表示
    '----------------------------------------------------------------------------------------
    Private Sub Text_NyuKouza_Enter(sender As Object, e As System.EventArgs) Handles Text_NyuKouza.Enter
        ' Account number: up to two digits, with no separators, decimals or sign.
        With clsNum
            Call .SetText(Text_NyuKouza)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        ' The memo line shows the key help for the focused field. Space pads the text so ＥＳＣ：終了
        ' sits at the right-hand end.
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]" & Space(54) & "ＥＳＣ：終了"
    End Sub

    '----------------------------------------------------------------------------------------
    ' ガイド入金口座マスタから表示
    '----------------------------------------------------------------------------------------
    Private Sub Text_NyuKouza_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text_NyuKouza.KeyDown
        Dim SqlS As String = ""

        ' F9 fills DataGridViewEX2 with every account in number order. Grd_Dsp_No tells the
        ' guide's click and F9 handlers which field a picked row fills.
        If e.KeyCode = Keys.F9 Then
            'グリッドセット
            GaidoSet.Gaido_Set(DataGridViewEX2, 5)
            SqlS = "SELECT * FROM 入金口座情報 "
            SqlS = SqlS & " ORDER BY 入金口座番号"
            If GaidoSet.Tbl_Sel_Set_5(DataGridViewEX2, DB_KBN, DB_SET, SqlS) = True Then
                ' Grd_Dsp_No is a String, so 5 is stored as "5"; the guide handlers compare it
                ' with numbers through VB's implicit conversion. On failure it is cleared so the
                ' guide ignores clicks.
                Grd_Dsp_No = 5
                DataGridViewEX2.Focus()
            Else
                Grd_Dsp_No = ""
                Text_NyuKouza.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------------------------
    ' ガイド・入金口座検索キー入力処理
    '----------------------------------------------------------------------------------------
    Private Sub Text_NyuKouza_Leave(sender As Object, e As System.EventArgs) Handles Text_NyuKouza.Leave

        '入金口座入力時は入金口座情報を読み込む
        If Text_NyuKouza.Text <> "" Then

            ' NyuKouza_tbl_read shows the account name, or returns focus to this field when no
            ' account matches.
            Call NyuKouza_tbl_read()    '入金口座情報読込

        End If
        ' Clearing the number also clears the name shown beside it.
        If Text_NyuKouza.Text = "" Then
            Labe_NyuKouzaNm.Text = ""
        End If

    End Sub

    '----------------------------------------------------------------------------------------
    ' テキスト年入力後処理
    '----------------------------------------------------------------------------------------
    Private Sub Text_YY_Enter(sender As Object, e As System.EventArgs) Handles Text_YY.Enter
        With clsNum
            Call .SetText(Text_YY)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        ' Year of the payment date: two digits, and Kei_Seiyy is added later.
        Labe_Memo.Text = Space(76) & "ＥＳＣ：終了"
    End Sub

    ''' <summary>
    ''' Left empty, so the year is checked only as part of the full date in Text_DD_Leave.
    ''' </summary>
    Private Sub Text_YY_Leave(sender As Object, e As System.EventArgs) Handles Text_YY.Leave

    End Sub

    '----------------------------------------------------------------------------------------
    ' テキスト月入力後処理
    '----------------------------------------------------------------------------------------
    Private Sub Text_MM_Enter(sender As Object, e As System.EventArgs) Handles Text_MM.Enter
        With clsNum
            Call .SetText(Text_MM)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = Space(76) & "ＥＳＣ：終了"
    End Sub

    Private Sub Text_MM_Leave(sender As Object, e As System.EventArgs) Handles Text_MM.Leave
        ' An empty month is allowed here; Text_DD_Leave and EntChk_Proc insist on it later.
        If Text_MM.Text <> "" Then
            ' The month is compared as a number, so 3 and 03 both pass.
            If Val(Text_MM.Text) < 1 Or Val(Text_MM.Text) > 12 Then
                Text_MM.Text = ""
                Text_MM.Focus()
            End If
        End If
    End Sub
    '----------------------------------------------------------------------------------------
    ' テキスト日入力後処理
    '----------------------------------------------------------------------------------------
    Private Sub Text_DD_Enter(sender As Object, e As System.EventArgs) Handles Text_DD.Enter
        With clsNum
            Call .SetText(Text_DD)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        ' F9 and F5 are named in this help but act only in the 物件コード and 契約者№ fields.
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択] [Ｆ５＝家賃収入ガイド表示選択]" & Space(23) & "ＥＳＣ：終了"
    End Sub
    Private Sub Text_DD_Leave(sender As Object, e As System.EventArgs) Handles Text_DD.Leave
        Dim WK_Sys_yy As String = ""
        Dim WK_yyyymmdd As String = ""

        ' The date is checked only once a day is typed. Year and month must be filled first, and
        ' focus returns to whichever is missing.
        If Text_DD.Text <> "" Then
            If Text_YY.Text = "" Then
                Text_YY.Focus()
                Exit Sub
            End If
            If Text_MM.Text = "" Then
                Text_MM.Focus()
                Exit Sub
            End If
            ' Four-digit year, for example "05" + 2018 = 2023. VB converts the sum to a String for
            ' WK_Sys_yy.
            WK_Sys_yy = CInt(Text_YY.Text) + Kei_Seiyy

            ' An invalid combination, such as day 31 in a 30-day month by this check, clears the
            ' day and keeps focus here.
            If DspYMDHMS.yymmddChkFuc(WK_Sys_yy, Text_MM.Text, Text_DD.Text, "Y") = False Then
                Text_DD.Text = ""
                Text_DD.Focus()
                Exit Sub
            End If

            ' Example: year 2023, month "3", day "7" give "20230307".
            WK_yyyymmdd = Format(CInt(WK_Sys_yy), "0000") & Format(CInt(Text_MM.Text), "00") & Format(CInt(Text_DD.Text), "00")

            ' Both sides are eight-digit strings, so text order matches date order. A payment date
            ' before owner field 11 is refused with message SYS032.
            If WK_yyyymmdd < Ohnar_r(11) Then
                Call OrgMsgBox.MsgBoxSetFunc("SYS032", "")
                Text_DD.Text = ""
                Text_DD.Focus()
                Exit Sub
            End If
        End If
    End Sub
    '----------------------------------------------------------------------------------------
    ' テキスト物件コード入力後処理
    '----------------------------------------------------------------------------------------
    Private Sub Text_BukenCD_Enter(sender As Object, e As System.EventArgs) Handles Text_BukenCD.Enter
        With clsNum
            Call .SetText(Text_BukenCD)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択] [Ｆ５＝家賃収入ガイド表示選択]" & Space(23) & "ＥＳＣ：終了"
    End Sub
    Private Sub Text_BukenCD_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text_BukenCD.KeyDown
        Dim SqlS As String = ""
        ' With no property code, Enter, Right or Down jumps straight to 契約者№. This overrides the
        ' move to 貸付区分 that the form's KeyDown has just made.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            If Text_BukenCD.Text = "" Then
                Text_KeiYakuShyaNo.Focus()
            End If
        End If


        ' F9 shows the property guide, filtered on 物件削除日 and ordered by code and 貸付区分. A property
        ' appears once for each 貸付区分 row.
        If e.KeyCode = Keys.F9 Then
            'グリッドセット
            GaidoSet.Gaido_Set(DataGridViewEX2, 3)
            SqlS = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            SqlS = SqlS & " ORDER BY 物件コード,貸付区分"
            If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX2, DB_KBN, DB_SET, SqlS) = True Then
                Grd_Dsp_No = 3
                DataGridViewEX2.Focus()
            Else
                Grd_Dsp_No = ""
                Text_BukenCD.Focus()
            End If
        End If
        ' F5 needs the full payment date, because Yatin_Gaido_SET centres its twelve months on the
        ' payment year and month. dsp_Gaido_yatin must lay out the columns first.
        If e.KeyCode = Keys.F5 Then
            If Text_YY.Text <> "" Then
                If Text_MM.Text <> "" Then
                    If Text_DD.Text <> "" Then
                        Call dsp_Gaido_yatin()
                        Call Yatin_Gaido_SET()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Erasing the property code also clears the 貸付区分 and both names that depend on it.
    ''' </summary>
    Private Sub Text_BukenCD_LostFocus(sender As Object, e As System.EventArgs) Handles Text_BukenCD.LostFocus
        If Text_BukenCD.Text = "" Then
            Text_KashiKbn.Text = ""
            Labe_KasiKbnNm.Text = ""
            Labe_BukenNM.Text = ""
        End If
    End Sub
    '----------------------------------------------------------------------------------------
    ' テキスト貸付区分入力後処理
    '----------------------------------------------------------------------------------------
    Private Sub Text_KashiKbn_Enter(sender As Object, e As System.EventArgs) Handles Text_KashiKbn.Enter
        With clsNum
            Call .SetText(Text_KashiKbn)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        ' Only 1 and 2 are accepted on leaving; the memo lists them.
        Labe_Memo.Text = "１：部屋　２：駐車場" & Space(56) & "ＥＳＣ：終了"
    End Sub


    Private Sub Text_KashiKbn_Leave(sender As Object, e As System.EventArgs) Handles Text_KashiKbn.Leave

        ' A non-empty 貸付区分 other than "0" needs a property code first. Focus goes back to 物件コード if
        ' it is missing.
        If Text_KashiKbn.Text <> "" And Text_KashiKbn.Text <> "0" Then
            If Text_BukenCD.Text = "" Then
                Text_BukenCD.Focus()
                Exit Sub
            End If
        End If

        ' The name is cleared first so that an unknown value leaves it empty, which the check
        ' below relies on.
        Labe_KasiKbnNm.Text = ""

        If Text_KashiKbn.Text <> "" And Text_KashiKbn.Text <> "0" Then
            ' The text is compared with numbers, so "1" and "2" match. Any other digit leaves the
            ' name empty and returns focus here; on a match the property header is read.
            Select Case Text_KashiKbn.Text
                Case 1
                    Labe_KasiKbnNm.Text = "部屋"
                Case 2
                    Labe_KasiKbnNm.Text = "駐車場"
            End Select

            If Labe_KasiKbnNm.Text = "" Then
                Text_KashiKbn.Focus()
                Exit Sub
            Else
                '物件ヘッダー情報読込
                Call BukenHed_tbl_read()
            End If
        End If

    End Sub

    '----------------------------------------------------------------------------------------
    ' テキスト契約者№入力後処理
    '----------------------------------------------------------------------------------------
    Private Sub Text_KeiYakuShyaNo_Enter(sender As Object, e As System.EventArgs) Handles Text_KeiYakuShyaNo.Enter
        With clsNum
            Call .SetText(Text_KeiYakuShyaNo)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択] [Ｆ５＝家賃収入ガイド表示選択]" & Space(23) & "ＥＳＣ：終了"
    End Sub
    Private Sub Text_KeiYakuShyaNo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text_KeiYakuShyaNo.KeyDown
        Dim SqlS As String = ""
        ' Reset on every key, so only the F9 press itself marks the Leave that follows.
        F9_Sw = ""

        If e.KeyCode = Keys.F9 Then

            F9_Sw = "ON"
            'グリッドセット
            GaidoSet.Gaido_Set(DataGridViewEX2, 2)

            ' Four queries are possible. With neither 物件コード nor 入金口座 filled, every contract holder
            ' is listed; otherwise 契約者情報 is joined to 賃貸契約ヘッダー情報 and filtered on whichever of the
            ' two is filled, or both. A holder with several matching contracts then appears once
            ' per contract.
            If Text_BukenCD.Text = "" Then
                If Text_NyuKouza.Text = "" Then
                    SqlS = "SELECT * FROM 契約者情報 ORDER BY 契約者№"
                    If GaidoSet.Tbl_Sel_Set_2(DataGridViewEX2, DB_KBN, DB_SET, SqlS) = True Then
                        Grd_Dsp_No = 2
                        DataGridViewEX2.Focus()
                    Else
                        Grd_Dsp_No = ""
                        Text_KeiYakuShyaNo.Focus()
                    End If
                Else
                    SqlS = "SELECT 契約者情報.*, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO"
                    SqlS = SqlS & " FROM 契約者情報 INNER JOIN 賃貸契約ヘッダー情報 ON 契約者情報.契約者№ = 賃貸契約ヘッダー情報.契約者№ "
                    ' Val turns the field into a bare number, so leading zeros drop out and the
                    ' value goes into the SQL as an unquoted numeric literal.
                    SqlS = SqlS & " WHERE 賃貸契約ヘッダー情報.入金口座番号 = " & Val(Text_NyuKouza.Text) & "  "
                    SqlS = SqlS & " ORDER BY 契約者情報.契約者№"
                    If GaidoSet.Tbl_Sel_Set_21(DataGridViewEX2, DB_KBN, DB_SET, SqlS) = True Then
                        Grd_Dsp_No = 2
                        DataGridViewEX2.Focus()
                    Else
                        Grd_Dsp_No = ""
                        Text_KeiYakuShyaNo.Focus()
                    End If
                End If
            Else
                If Text_NyuKouza.Text = "" Then
                    SqlS = "SELECT 契約者情報.*, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO"
                    SqlS = SqlS & " FROM 契約者情報 INNER JOIN 賃貸契約ヘッダー情報 ON 契約者情報.契約者№ = 賃貸契約ヘッダー情報.契約者№ "
                    SqlS = SqlS & " WHERE 賃貸契約ヘッダー情報.物件コード = " & Val(Text_BukenCD.Text) & "  "
                    SqlS = SqlS & " ORDER BY 契約者情報.契約者№"
                    If GaidoSet.Tbl_Sel_Set_21(DataGridViewEX2, DB_KBN, DB_SET, SqlS) = True Then
                        Grd_Dsp_No = 2
                        DataGridViewEX2.Focus()
                    Else
                        Grd_Dsp_No = ""
                        Text_KeiYakuShyaNo.Focus()
                    End If
                Else
                    SqlS = "SELECT 契約者情報.*, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO"
                    SqlS = SqlS & " FROM 契約者情報 INNER JOIN 賃貸契約ヘッダー情報 ON 契約者情報.契約者№ = 賃貸契約ヘッダー情報.契約者№ "
                    SqlS = SqlS & " WHERE 賃貸契約ヘッダー情報.物件コード = " & Val(Text_BukenCD.Text) & " AND 賃貸契約ヘッダー情報.入金口座番号 = " & Val(Text_NyuKouza.Text) & "  "
                    SqlS = SqlS & " ORDER BY 契約者情報.契約者№"
                    If GaidoSet.Tbl_Sel_Set_21(DataGridViewEX2, DB_KBN, DB_SET, SqlS) = True Then
                        Grd_Dsp_No = 2
                        DataGridViewEX2.Focus()
                    Else
                        Grd_Dsp_No = ""
                        Text_KeiYakuShyaNo.Focus()
                    End If
                End If

            End If
        End If

        ' Same F5 rent guide as in 物件コード. It also needs the full payment date.
        If e.KeyCode = Keys.F5 Then
            If Text_YY.Text <> "" Then
                If Text_MM.Text <> "" Then
                    If Text_DD.Text <> "" Then
                        Call dsp_Gaido_yatin()
                        Call Yatin_Gaido_SET()
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub Text_KeiYakuShyaNo_Leave(sender As Object, e As System.EventArgs) Handles Text_KeiYakuShyaNo.Leave

        ' An emptied field always clears the name, even when the checks below exit early.
        If Text_KeiYakuShyaNo.Text = "" Then
            Labe_Name.Text = ""
        End If
        ' This Leave was caused by F9 opening the guide, so no lookup is made.
        If F9_Sw = "ON" Then Exit Sub '契約者キーがＦ９の場合処理しない
        ' An upward arrow move leaves without any check, so earlier fields can be revisited while
        ' 契約者№ is still empty.
        If Key_Up_Sw = "ON" Then Exit Sub
        ' A downward move with a name already shown skips reading the record again.
        If Key_Dwn_Sw = "ON" And Labe_Name.Text <> "" Then Exit Sub

        ' In every other case an empty field pulls focus back, because 契約者№ is required.
        If Text_KeiYakuShyaNo.Text = "" Then
            Labe_Name.Text = ""
            Text_KeiYakuShyaNo.Focus()
        End If
        Dim WK_YYYYMMDD As String = ""

        ' The lookup also rewrites the field as six zero-padded digits.
        If Text_KeiYakuShyaNo.Text <> "" Then

            Keiyaku_tbl_read() '契約者情報読込
        End If

    End Sub

    '----------------------------------------------------------------------------------------
    ' 入金金額入力処理
    '----------------------------------------------------------------------------------------
    Private Sub Text_Nyu_Kin_Enter(sender As Object, e As System.EventArgs) Handles Text_Nyu_Kin.Enter
        ' Amount: up to nine digits with thousands separators, no decimals and no sign.
        With clsNum
            Call .SetText(Text_Nyu_Kin)
            .Comma = True
            .MaxLen = 9
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = Space(76) & "ＥＳＣ：終了"
        If Text_Nyu_Kin.Text = "" Then
            Exit Sub
        End If
        ' On entry the formatted text becomes a plain number, so editing starts without
        ' separators. For example "100,000" becomes "100000".
        Text_Nyu_Kin.Text = CDbl(Text_Nyu_Kin.Text)
    End Sub

    Private Sub Text_Nyu_Kin_Leave(sender As Object, e As System.EventArgs) Handles Text_Nyu_Kin.Leave

        Dim suu_Nyu_Kin As Double = 0 : Dim suu_Frutesuu As Double = 0 : Dim suu_Goukei As Double = 0

        If Text_Nyu_Kin.Text = "" Then
            Exit Sub
        End If
        ' A zero amount keeps focus here. An empty amount may be left and is caught by
        ' EntChk_Proc.
        If Val(Text_Nyu_Kin.Text) = 0 Then
            Text_Nyu_Kin.Focus()
            Exit Sub
        End If
        ' An empty fee defaults to "0" so the total can be computed and EntChk_Proc finds the fee
        ' filled.
        If Text_FuriTesu.Text = "" Then
            Text_FuriTesu.Text = "0"
        End If

        suu_Nyu_Kin = Text_Nyu_Kin.Text
        suu_Frutesuu = Text_FuriTesu.Text
        ' Example: 100,000 + 440 shows "100,440". This label is later compared with the grid's
        ' grand total.
        suu_Goukei = suu_Nyu_Kin + suu_Frutesuu
        Labe_Goukei.Text = Format(suu_Goukei, "#,##0")

    End Sub

    '----------------------------------------------------------------------------------------
    ' 振り込み手数料入力処理
    '----------------------------------------------------------------------------------------
    Private Sub Text_FuriTesu_Enter(sender As Object, e As System.EventArgs) Handles Text_FuriTesu.Enter
        With clsNum
            Call .SetText(Text_FuriTesu)
            .Comma = True
            .MaxLen = 9
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = Space(76) & "ＥＳＣ：終了"
    End Sub
    Private Sub Text_FuriTesu_Leave(sender As Object, e As System.EventArgs) Handles Text_FuriTesu.Leave
        Dim suu_Goukei As Double = 0 : Dim suu_Nyu_Kin As Double = 0 : Dim suu_Frutesuu As Double = 0
        ' The fee is accepted only after a nonzero amount. Otherwise focus goes to the amount.
        If Text_Nyu_Kin.Text = "" Or Text_Nyu_Kin.Text = "0" Then
            Text_Nyu_Kin.Focus()
            Exit Sub
        End If
        If Text_FuriTesu.Text = "" Then
            Exit Sub
        End If


        ' The total is recomputed whenever the fee changes, by the same sum as in
        ' Text_Nyu_Kin_Leave.
        suu_Nyu_Kin = Text_Nyu_Kin.Text
        suu_Frutesuu = Text_FuriTesu.Text
        suu_Goukei = suu_Nyu_Kin + suu_Frutesuu
        Labe_Goukei.Text = Format(suu_Goukei, "#,##0")
    End Sub


    '----------------------------------------------------------------------------------------
    ' 何月分賃料入力処理
    '----------------------------------------------------------------------------------------
    Private Sub Text_YY_N_Enter(sender As Object, e As System.EventArgs) Handles Text_YY_N.Enter
        ' Year of the 何月分 billing month, the month whose schedule is loaded.
        With clsNum
            Call .SetText(Text_YY_N)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = Space(76) & "ＥＳＣ：終了"
    End Sub
    Private Sub Text_YY_N_Leave(sender As Object, e As System.EventArgs) Handles Text_YY_N.Leave

    End Sub

    Private Sub Text_MM_N_Enter(sender As Object, e As System.EventArgs) Handles Text_MM_N.Enter
        With clsNum
            Call .SetText(Text_MM_N)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = Space(76) & "ＥＳＣ：終了"
        ' Reset so that no grid edit is totalled while the grid is rebuilt on leaving this field.
        dsp_Grid_Sw = ""
    End Sub
    Private Sub Text_MM_N_LostFocus(sender As Object, e As System.EventArgs) Handles Text_MM_N.LostFocus

        ' An upward move skips validation and the grid load, so the user can go back to earlier
        ' fields.
        If Key_Up_Sw = "ON" Then Exit Sub

        Dim Sysyym As Integer = 0

        If Text_MM_N.Text <> "" Then
            ' A month outside 1 to 12 is cleared and focus stays here.
            If Val(Text_MM_N.Text) < 1 Or Val(Text_MM_N.Text) > 12 Then
                Text_MM_N.Text = ""
                Text_MM_N.Focus()
                Exit Sub
            End If

            ' The billing year must be filled before the month can be used.
            If Text_YY_N.Text = "" Then
                Text_YY_N.Focus()
                Exit Sub
            End If
            ' dsp_init(1) rebuilds the column layout without clearing any field. dsp_Grid then
            ' loads the schedule rows.
            Call dsp_init(1)
            ' dsp_Grid returns False when 契約者№ or the billing month is empty or no schedule
            ' exists. In the last case it also clears the month and shows a message.
            If dsp_Grid() = True Then
                '合計と明細合計が等しければ確認へ
                If Labe_Goukei.Text = Label_MeisaiGoukei.Text Then
                    ' Both labels hold "#,##0"-style text, for example "85,000". When they match,
                    ' the grid is skipped and focus goes straight to confirmation.
                    DataGridViewEXA1.TabStop = False
                    Text_kaku.Focus()
                Else
                    ' When the totals differ, the grid becomes a tab stop and editing starts at
                    ' column 3 of the first row, the first detail cell.
                    DataGridViewEXA1.TabStop = True
                    '明細グリッドへ飛ばす
                    DataGridViewEXA1.CurrentCell = DataGridViewEXA1.Rows(0).Cells(3)
                    DataGridViewEXA1.Focus()
                End If

            End If
        End If

    End Sub

    '----------------------------------------------------------------------------------------
    ' データグリッドビューから求める合計処理
    '----------------------------------------------------------------------------------------
    Private Sub DataGridViewEXA1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEXA1.CellEndEdit
        Dim Index As Integer
        Dim new_col As Integer       '列
        Dim new_Row As Integer       '行
        Dim chk_Mdflg As Integer = 0
        Dim mainRow As Integer       '行の最大値
        Dim mainCol As Integer       '列の最大値
        Dim cur_colNo As Integer
        Dim cur_rowNo As Integer
        Dim Rn As Integer
        Dim Rm As Integer
        Dim Fg As Integer
        Dim kei_goukei As Double      '項目名の合計
        Dim meisai_goukei As Double   '明細金額の合計
        Dim chkNum As Integer         '数値項目チェック
        Dim vbFlg As String = ""
        Dim new_num As Double
        Dim chk_num As Integer

        ' Ignored until dsp_Grid has finished filling the grid.
        If dsp_Grid_Sw = "" Then
            Exit Sub
        End If

        ' The last row is the total row and the last column the row-total column. mainRow is
        ' therefore the last detail row, and mainCol is the total column.
        mainRow = DataGridViewEXA1.RowCount - 2
        mainCol = DataGridViewEXA1.ColumnCount - 1

        cur_colNo = DataGridViewEXA1.CurrentCell.ColumnIndex
        cur_rowNo = DataGridViewEXA1.CurrentCell.RowIndex

        ' Rn and Rm point one column right of, and one row below, the edited cell.
        Rn = cur_colNo + 1
        Rm = cur_rowNo + 1

        ' Detaches the digit filter attached in EditingControlShowing. The grid reuses its editing
        ' control, so a filter left attached would be added a second time on the next edit.
        RemoveHandler TextEditCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress
        TextEditCtrl = Nothing

        vbFlg = ""
        ' Scans the next row, from one column right of the edited one up to the total column, for
        ' a filled cell.
        Do While Rn <> mainCol
            '回答の行が最終行の場合回答チェック
            If (DataGridViewEXA1.Item(Rn, Rm).Value) <> "" Then
                Rn = mainCol
                vbFlg = "OK"
                Exit Do
            End If
            Rn = Rn + 1
        Loop

        If vbFlg = "" Then
            Rn = cur_colNo + 1
        Else
            Rn = mainCol
        End If
        ' When the scan found a filled cell, or the edited column was the last detail column,
        ' cells 3 to mainCol-1 of the next detail row are set. Empty cells become read-only and
        ' filled ones editable. The mainRow >= Rm test keeps the total row out of this.
        If mainCol = Rn Then
            If mainRow >= Rm Then
                Rn = 3
                Do While Rn <> mainCol
                    If DataGridViewEXA1.Item(Rn, Rm).Value = "" Then
                        DataGridViewEXA1.Item(Rn, Rm).ReadOnly = True
                    Else
                        DataGridViewEXA1.Item(Rn, Rm).ReadOnly = False
                    End If
                    Rn = Rn + 1
                Loop
            End If
        End If

        ' A cleared cell becomes "0" so the totals below can still parse it. It is then
        ' reformatted, for example "80000" becomes "80,000".
        If DataGridViewEXA1.Item(colNo, rowNo).Value = "" Then
            DataGridViewEXA1.Item(colNo, rowNo).Value = "0"
        End If

        If DataGridViewEXA1.Item(colNo, rowNo).Value <> "" Then
            DataGridViewEXA1.Item(colNo, rowNo).Value = Format(CDbl(DataGridViewEXA1.Item(colNo, rowNo).Value), "#,##0")
        End If

        '縦合計を求める。
        For Index = 0 To mainRow
            ' Row totals: columns 3 to mainCol-1 of each detail row are summed into mainCol. The
            ' total is rewritten after each filled cell, so the last write holds the full sum. For
            ' example, 80,000 and 5,000 give "85,000".
            meisai_goukei = 0
            For Rm = 3 To mainCol - 1
                If DataGridViewEXA1.Item(Rm, Index).Value <> "" Then
                    ' "###0" strips the separators before the value is added. The formatted String
                    ' is converted to Double on assignment.
                    new_num = Format(CDbl(DataGridViewEXA1.Item(Rm, Index).Value), "###0")
                    meisai_goukei = meisai_goukei + new_num
                    DataGridViewEXA1.Item(mainCol, Index).Value = Format(meisai_goukei, "#,##0")
                End If
            Next
        Next

        '横合計を求める。
        For Rm = 3 To mainCol
            ' Column totals: each column from 3 through mainCol is summed over the detail rows
            ' into the total row. The total column's own sum therefore becomes the grand total of
            ' all row totals.
            meisai_goukei = 0
            For Index = 0 To mainRow
                If DataGridViewEXA1.Item(Rm, Index).Value <> "" Then
                    new_num = Format(CDbl(DataGridViewEXA1.Item(Rm, Index).Value), "###0")
                    meisai_goukei = meisai_goukei + new_num
                    DataGridViewEXA1.Item(Rm, mainRow + 1).Value = Format(meisai_goukei, "#,##0")
                End If
            Next
        Next

        mainRow = DataGridViewEXA1.RowCount - 1
        mainCol = DataGridViewEXA1.ColumnCount - 1
        ' The bottom-right cell holds the grand total. Text_MM_N_LostFocus and Text_kaku_Leave
        ' compare this label with Labe_Goukei.
        Label_MeisaiGoukei.Text = Format(CDbl(DataGridViewEXA1.Item(mainCol, mainRow).Value), "#,###0")

    End Sub

    '----------------------------------------------------------------------------------------
    ' データグリッドビューの編集開始可否判定
    '----------------------------------------------------------------------------------------
    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridViewEXA1.CellBeginEdit
        '値が空のセルまたは合計行は編集しない。
        If DataGridViewEXA1.Item(colNo, rowNo).Value = "" Or rowNo = DataGridViewEXA1.RowCount - 1 Then
            ' colNo and rowNo were saved by CellEnter for this cell. Empty cells and the total row
            ' are never edited.
            e.Cancel = True
        End If
    End Sub

    Private Sub DataGridViewEXA1_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEXA1.CellEnter
        Dim vbFlg As String = "OK"
        Dim zenkai_col As Integer

        ' Saved for the other grid handlers, which read these fields rather than event arguments.
        colNo = e.ColumnIndex
        rowNo = e.RowIndex

        '合計行を選択していた場合確認へ
        If rowNo > 0 Then
            ' Entering the total row sends focus to confirmation. Row 0 is excluded from this
            ' test.
            If rowNo = DataGridViewEXA1.RowCount - 1 Then
                Text_kaku.Focus()
                Exit Sub
            End If
        End If

        ' Columns 3 to 12 are the detail amount columns laid out by dsp_init.
        If colNo >= 3 And colNo <= 12 Then
            If DataGridViewEXA1.Item(colNo, rowNo).Value <> "" Then
                ' IME input is switched off and BeginEdit(True) selects the contents, so typing
                ' replaces the amount.
                DataGridViewEXA1.ImeMode = ImeMode.Disable
                DataGridViewEXA1.BeginEdit(True)
                '最終行ならば次の項目があるかみて次へ移る。
                If (rowNo > (DataGridViewEXA1.RowCount - 2)) Then
                    '回答の行が最終行の場合回答チェック
                    vbFlg = "OK"
                    ' When no filled cell remains from here to the last detail column
                    ' (ColumnCount-2), focus moves to confirmation.
                    For zenkai_col = colNo To DataGridViewEXA1.ColumnCount - 2
                        If DataGridViewEXA1.Item(zenkai_col, rowNo).Value <> "" Then
                            vbFlg = "NO"
                            Exit For
                        End If
                    Next
                    If vbFlg = "OK" Then
                        Text_kaku.Focus()

                    End If
                End If
            Else
                ' Entering an empty cell on the last detail row: if every cell from here to the
                ' last detail column is empty, nothing is left to edit and focus goes to
                ' confirmation.
                If rowNo = (DataGridViewEXA1.RowCount - 2) Then
                    '回答の行が最終行の場合回答チェック
                    vbFlg = "OK"
                    For zenkai_col = colNo To DataGridViewEXA1.ColumnCount - 2
                        If DataGridViewEXA1.Item(zenkai_col, rowNo).Value <> "" Then
                            vbFlg = "NO"
                            Exit For
                        End If
                    Next
                    If vbFlg = "OK" Then
                        Text_kaku.Focus()

                    End If
                End If

            End If
        End If

    End Sub

    Private Sub DataGridViewEXA1_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewEXA1.EditingControlShowing
        ' The help text for grid editing shows only the exit key.
        Labe_Memo.Text = Space(74) & "ＥＳＣ：終了"

        Select Case colNo
            Case 3, 4, 5, 6, 7, 8, 9, 10, 11, 12
                ' For detail columns the editor text is rebuilt from the cell value without
                ' separators, for example "80,000" becomes "80000", and the digit filter is
                ' attached. An empty editor gets no filter.
                TextEditCtrl = CType(e.Control, DataGridViewTextBoxEditingControl)
                If TextEditCtrl.Text <> "" Then
                    TextEditCtrl.Text = Format(CDbl(DataGridViewEXA1.Item(colNo, rowNo).Value), "##0")
                    AddHandler TextEditCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress
                End If
        End Select

        ' The PreviewKeyDown hook is removed on every edit and added back only for the first
        ' detail cell. Up from that cell then returns to the billing month, and repeated edits
        ' never attach it twice.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = CType(sender, DataGridView)
            Dim tb As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
            'イベント消す
            RemoveHandler tb.PreviewKeyDown, AddressOf DataGridViewEXA1_PreviewKeyDown
            '先頭明細列かつ先頭行の場合
            If colNo = 3 And rowNo = 0 Then
                'イベント追加
                AddHandler tb.PreviewKeyDown, AddressOf DataGridViewEXA1_PreviewKeyDown
            End If
        End If

    End Sub

    ''' <summary>
    ''' Wired to the grid itself and, for the first detail cell, to its editor. Up pressed in either
    ''' returns focus to the 何月分 month field.
    ''' </summary>
    Private Sub DataGridViewEXA1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles DataGridViewEXA1.PreviewKeyDown
        If e.KeyCode = Keys.Up Then
            Text_MM_N.Focus()
        End If
    End Sub

    Private Sub TextEditCtrl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' c holds the key's code. It is set to 0 to blank out a refused digit.
        Dim c As Integer = Asc(e.KeyChar)
        Dim WK_lenのカウント As Double
        Select Case colNo
            Case 3, 4, 5, 6, 7, 8, 9, 10, 11, 12
                Select Case e.KeyChar
                    ' Backspace passes through unchanged.
                    Case Chr(&H8)
                    Case "0"c To "9"c
                        '入力の長さ取得
                        WK_lenのカウント = TextEditCtrl.Text.Length.ToString
                        '入力の長さが９桁の場合入力を無効にする
                        If WK_lenのカウント = 9 Then
                            ' Once the text is nine characters long, further digits are swallowed.
                            ' For example "123456789" refuses a tenth digit, even when part of the
                            ' text is selected.
                            c = 0
                            e.KeyChar = Chr(c)
                            If c = 0 Then
                                e.Handled = True
                            End If
                        End If
                    ' Every other character, including separators and signs, is refused, so
                    ' amounts are whole non-negative numbers.
                    Case Else
                        e.Handled = True     ' イベントはこれ以上処理しない
                End Select

        End Select

    End Sub


    '----------------------------------------------------------------------------------------
    ' 確認処理
    ' 入力チェック後、家賃収入情報の登録処理
    '----------------------------------------------------------------------------------------
    Private Sub Text_kaku_Enter(sender As Object, e As System.EventArgs) Handles Text_kaku.Enter
        ' Confirm field: a single digit, where 1 means save.
        With clsNum
            Call .SetText(Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：出力　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　ＥＳＣ：終了"
        ' Cleared on every entry, so a 1 left from an earlier visit cannot trigger a save by
        ' itself.
        Text_kaku.Text = ""
    End Sub

    Private Sub Text_kaku_Leave(sender As Object, e As System.EventArgs) Handles Text_kaku.Leave
        ' Without a detail grid (何月分 never left downward) there is no cell to move to or save.
        If DataGridViewEXA1.RowCount = 0 Then Exit Sub
        ' On an upward move with matching totals, focus skips the grid and goes back to 振込手数料.
        ' Otherwise the first detail cell becomes current, and processing continues below.
        If Key_Up_Sw = "ON" Then
            If Label_MeisaiGoukei.Text = Labe_Goukei.Text Then
                Text_FuriTesu.Focus()
                Exit Sub
            Else
                DataGridViewEXA1.CurrentCell = DataGridViewEXA1.Rows(0).Cells(3)
            End If
        End If

        Dim WK_Sys_yy As String
        Dim Nyu_gdk As Double = 0    '入金金額
        Dim Mei_gdk As Double = 0    '明細金額
        Dim Nyu_row As Integer = 0      '明細行
        Dim Nyu_col As Integer = 0      '明細列

        ' UPD date as yyyyMMdd and time as HHmmss, both taken from the time the form was created.
        UP_YMD = Format(UP_YMD_TIME.Year, "0000") & Format(UP_YMD_TIME.Month, "00") & Format(UP_YMD_TIME.Day, "00")
        UP_TIME = Format(UP_YMD_TIME.Hour, "00") & Format(UP_YMD_TIME.Minute, "00") & Format(UP_YMD_TIME.Second, "00")


        ' Only "1" saves. Any other value leaves the field with nothing written.
        If Text_kaku.Text = "1" Then
            ' EntChk_Proc puts focus on the first empty required field it finds.
            If EntChk_Proc() = False Then
                Exit Sub
            End If
            Nyu_row = DataGridViewEXA1.RowCount - 1
            Nyu_col = DataGridViewEXA1.ColumnCount - 1


            ' Both totals are reduced to plain numbers before comparing. For example "100,440" and
            ' a grid total of "100,440" both become 100440. A mismatch clears confirmation, shows
            ' SYS997 and returns to the amount.
            Nyu_gdk = Format(CDbl(Labe_Goukei.Text), "##0")   '入金金額
            Mei_gdk = Format(CDbl(DataGridViewEXA1.Item(Nyu_col, Nyu_row).Value), "###0")   '明細金額

            If Nyu_gdk <> Mei_gdk Then
                Text_kaku.Text = ""
                OrgMsgBox.MsgBoxSetFunc("SYS997", "入金合計と明細合計が違います。")
                Text_Nyu_Kin.Focus()
                Exit Sub
            End If

            ' Nyu_YYYYMMDD must be set before File_INS_UP_Proc, which writes it into each inserted
            ' row and each schedule update.
            WK_Sys_yy = CInt(Text_YY.Text) + Kei_Seiyy
            Nyu_YYYYMMDD = Format(CInt(WK_Sys_yy), "0000") & Format(CInt(Text_MM.Text), "00") & Format(CInt(Text_DD.Text), "00")

            WK_Sys_yy = CInt(Text_YY_N.Text) + Kei_Seiyy
            TinRyo_YYYYMM = Format(CInt(WK_Sys_yy), "0000") & Format(CInt(Text_MM_N.Text), "00")

            ' On failure focus goes to the account and every field keeps its value.
            If File_INS_UP_Proc() = False Then
                Text_NyuKouza.Focus()
                Exit Sub
            End If
            ' After a save, the fields for the next payment are cleared. The account and payment
            ' date are kept, so several payments for the same day can be entered in a row.
            Text_KeiYakuShyaNo.Text = ""
            Text_BukenCD.Text = ""
            Text_Nyu_Kin.Text = ""
            Text_FuriTesu.Text = ""
            Text_YY_N.Text = ""
            Text_MM_N.Text = ""
            Text_kaku.Text = ""
            Text_KashiKbn.Text = ""
            Labe_BukenNM.Text = ""
            Labe_Name.Text = ""
            Labe_Goukei.Text = ""
            Labe_RekiNM.Text = ""
            Labe_NyuRekiNM.Text = ""
            Labe_KasiKbnNm.Text = ""
            Label_MeisaiGoukei.Text = ""
            ' The system control record is reread so that SysCon_r(21) holds the 家賃収入№ just
            ' written back. The next save then continues from it.
            Call SysCon_tbl_read()
            Call Ohnar_tbl_read()
            Call dsp_init(1)

            ' Entry resumes at 物件コード for the next payment under the same account and date.
            Text_BukenCD.Focus()

        End If
    End Sub

    '----------------------------------------------------------------------------------------
    ' データグリッドガイド選択ＣＥＬＬクリック処理
    '----------------------------------------------------------------------------------------
    Private Sub DataGridViewEX2_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX2.CellClick
        Dim index As Long

        ' Clicks are ignored while no pickable guide is shown, including the F5 rent guide.
        If Grd_Dsp_No = "" Then Exit Sub
        ' A click on the header row has index -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        index = e.RowIndex

        '契約№
        If Grd_Dsp_No = 2 Then
            ' The picked holder is put in the field and read back, which zero-pads the number and
            ' shows the name. Focus then moves to the amount.
            Text_KeiYakuShyaNo.Text = Me.DataGridViewEX2.Rows(index).Cells(0).Value
            Call Keiyaku_tbl_read() '契約者情報読込
            Text_Nyu_Kin.Focus()
        End If

        '物件コード
        If Grd_Dsp_No = 3 Then
            ' Property guide: cell 0 holds the code and cell 3 the name. Cell 2 is split, first
            ' character as 貸付区分 and characters 3 to 8 as its name; for example "1 部屋" gives "1"
            ' and "部屋".
            Text_BukenCD.Text = Me.DataGridViewEX2.Rows(index).Cells(0).Value
            Labe_BukenNM.Text = Me.DataGridViewEX2.Rows(index).Cells(3).Value
            Text_KashiKbn.Text = Mid(Me.DataGridViewEX2.Rows(index).Cells(2).Value, 1, 1)
            Labe_KasiKbnNm.Text = Mid(Me.DataGridViewEX2.Rows(index).Cells(2).Value, 3, 6)
            Call BukenHed_tbl_read()
            Text_KeiYakuShyaNo.Focus()
        End If

        '入金口座
        If Grd_Dsp_No = 5 Then
            ' The picked account is read for its name, and entry continues at the payment year.
            Text_NyuKouza.Text = Me.DataGridViewEX2.Rows(index).Cells(0).Value
            Call NyuKouza_tbl_read()    '入金口座情報読込
            Text_YY.Focus()
        End If
    End Sub

    Private Sub DataGridViewEX2_Enter(sender As Object, e As System.EventArgs) Handles DataGridViewEX2.Enter
        ' The memo line is blank while the guide grid has focus.
        Labe_Memo.Text = ""
    End Sub

    Private Sub DataGridViewEX2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX2.KeyDown
        Dim index As Long

        ' No guide kind means nothing can be picked, so every key is ignored.
        If Grd_Dsp_No = "" Then Exit Sub

        ' F9 in the guide picks the current row, exactly as a click does.
        If e.KeyCode = Keys.F9 Then
            index = Me.DataGridViewEX2.CurrentCell.RowIndex
            '契約№
            If Grd_Dsp_No = 2 Then
                Text_KeiYakuShyaNo.Text = Me.DataGridViewEX2.Rows(index).Cells(0).Value
                Call Keiyaku_tbl_read() '契約者情報読込
                Text_Nyu_Kin.Focus()
            End If

            '物件コード
            If Grd_Dsp_No = 3 Then
                Text_BukenCD.Text = Me.DataGridViewEX2.Rows(index).Cells(0).Value
                Labe_BukenNM.Text = Me.DataGridViewEX2.Rows(index).Cells(3).Value
                Text_KashiKbn.Text = Mid(Me.DataGridViewEX2.Rows(index).Cells(2).Value, 1, 1)
                Labe_KasiKbnNm.Text = Mid(Me.DataGridViewEX2.Rows(index).Cells(2).Value, 3, 6)
                Call BukenHed_tbl_read()
                Text_KeiYakuShyaNo.Focus()
            End If

            '入金口座
            If Grd_Dsp_No = 5 Then
                Text_NyuKouza.Text = Me.DataGridViewEX2.Rows(index).Cells(0).Value
                Call NyuKouza_tbl_read()    '入金口座情報読込
                Text_YY.Focus()
            End If
        End If

        ' Enter Key
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            '契約№
            If Grd_Dsp_No = 2 Then
                ' Enter or Tab returns to the field the guide was opened from, without picking a
                ' row.
                Text_KeiYakuShyaNo.Focus()
            End If
            '物件コード
            If Grd_Dsp_No = 3 Then
                Text_BukenCD.Focus()
            End If
            '入金口座
            If Grd_Dsp_No = 5 Then
                Text_NyuKouza.Focus()
            End If
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '   画面項目クリア
    '   引数    : ini_Md＝１　しない場合初期化
    '   戻り値  : 
    '   機能説明: 
    '-------------------------------------------------------------------------------
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        Dim r As Integer

        ' ini_Md 0 is a full reset, including account and date. Passing 1 keeps every entry and
        ' only rebuilds the grid layout.
        If ini_Md = 0 Then
            Text_NyuKouza.Text = ""     '入金口座
            Text_YY.Text = ""           '年
            Text_MM.Text = ""           '月
            Text_DD.Text = ""           '日
            Text_KeiYakuShyaNo.Text = ""     '契約者№
            Text_BukenCD.Text = ""      '物件コード
            Text_Nyu_Kin.Text = ""      '入金金額
            Text_FuriTesu.Text = ""     '振込手数料
            Text_YY_N.Text = ""     '何月分年
            Text_MM_N.Text = ""     '何月分月
            Text_kaku.Text = ""         '確認
            Text_KashiKbn.Text = ""     '貸付区分
            Labe_NyuKouzaNm.Text = ""   '入金口座名
            Labe_BukenNM.Text = ""    '物件名
            Labe_Name.Text = ""         '契約者名
            Labe_Goukei.Text = ""       '合計金額
            Labe_RekiNM.Text = ""       '暦名
            Labe_NyuRekiNM.Text = ""
            Labe_KasiKbnNm.Text = ""    '貸付区分名
            ' These records are read only on a full reset. A missing one ends the application.
            Call SysCon_tbl_read()      'システムコントロール読込
            Call Ohnar_tbl_read()       'オーナー基本情報読込
        End If

        ' The grid gets 14 columns: 0 物件名, 1 貸付区分, 2 契約№, detail columns 3 to 12 with blank
        ' headers that dsp_Grid names per item, and 13 合計. CellEnter, EditingControlShowing and
        ' the digit filter rely on this layout.
        Try
            '家賃収入入力グリッド
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 0, "物件名", Me.Label16.Size.Height, Me.Label16.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 1, "貸付区分", Me.Label11.Size.Height, Me.Label11.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 2, "契約№", Me.Label12.Size.Height, Me.Label12.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 3, "", Me.Label14.Size.Height, Me.Label14.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 4, "", Me.Label14.Size.Height, Me.Label14.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 5, "", Me.Label14.Size.Height, Me.Label14.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 6, "", Me.Label14.Size.Height, Me.Label14.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 7, "", Me.Label14.Size.Height, Me.Label14.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 8, "", Me.Label14.Size.Height, Me.Label14.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 9, "", Me.Label14.Size.Height, Me.Label14.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 10, "", Me.Label14.Size.Height, Me.Label14.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 11, "", Me.Label14.Size.Height, Me.Label14.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 12, "", Me.Label14.Size.Height, Me.Label14.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEXA1, 13, "合　計", Me.Label14.Size.Height, Me.Label14.Size.Width, "TEXT", "", "000")

            '項目名が名称の1項目目は左詰
            DataGridViewEXA1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            '列一括色設定
            Call DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEXA1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

            '列ソート不可
            DataGridViewEXA1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEXA1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEXA1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEXA1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEXA1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEXA1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEXA1.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEXA1.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEXA1.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEXA1.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEXA1.Columns(10).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEXA1.Columns(11).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEXA1.Columns(12).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEXA1.Columns(13).SortMode = DataGridViewColumnSortMode.NotSortable
            '行の削除を禁止にする
            DataGridViewEXA1.AllowUserToDeleteRows = False
            '列幅
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 0, 0, 2, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 1, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 2, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 3, 1, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 4, 1, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 5, 1, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 6, 1, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 7, 1, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 8, 1, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 9, 1, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 10, 1, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 11, 1, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 12, 1, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEXA1, 13, 0, 0, 25)

            '１行おきに背景色を設定
            DataGridViewEXA1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            DataGridViewEXA1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
            'グリッド固定
            DataGridViewEXA1.Columns(2).Frozen = True

            '線引き
            DataGridViewEXA1.Columns(2).DividerWidth = 2

            ' The switch is reset whether or not the layout succeeds, so CellEndEdit stays idle
            ' until dsp_Grid runs.
            dsp_Grid_Sw = ""    '家賃収入入力データグリッド表示

        Catch ex As Exception
            ' A layout error is swallowed and the screen stays usable.
            dsp_Grid_Sw = ""    '家賃収入入力データグリッド表示

        End Try

    End Sub
    '-------------------------------------------------------------------------------
    '   家賃収入ガイドグリッド設定処理
    '   引数    : 
    '   戻り値  : 
    '   機能説明: 
    '-------------------------------------------------------------------------------
    Private Sub dsp_Gaido_yatin()

        ' Reshapes the guide grid into holder number, holder name and twelve month columns. The
        ' placeholder month headers are replaced by Yatin_Gaido_SET, which matches data to columns
        ' by header text.
        Try
            '家賃収入ガイドグリッド
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 0, "契約者№", 35, 140, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 1, "契約者名", 35, 250, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 2, "99/01", 35, 140, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 3, "99/02", 35, 140, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 4, "99/03", 35, 140, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 5, "99/04", 35, 140, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 6, "99/05", 35, 140, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 7, "99/06", 35, 140, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 8, "99/07", 35, 140, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 9, "99/08", 35, 140, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 10, "99/09", 35, 140, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 11, "99/10", 35, 140, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 12, "99/11", 35, 140, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX2, 13, "99/12", 35, 140, "TEXT", "", "000")

            '項目名が名称の1項目目は左詰
            DataGridViewEX2.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX2.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            '列一括色設定
            Call DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX2, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

            '列ソート不可
            DataGridViewEX2.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX2.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX2.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX2.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX2.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX2.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX2.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX2.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX2.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX2.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX2.Columns(10).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX2.Columns(11).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX2.Columns(12).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX2.Columns(13).SortMode = DataGridViewColumnSortMode.NotSortable
            '行の削除を禁止にする
            DataGridViewEX2.AllowUserToDeleteRows = False
            '列幅
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 0, 0, 2, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 1, 0, 2, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 2, 0, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 3, 0, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 4, 0, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 5, 0, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 6, 0, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 7, 0, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 8, 0, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 9, 0, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 10, 0, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 11, 0, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 12, 0, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX2, 13, 0, 0, 25)

            '１行おきに背景色を設定
            DataGridViewEX2.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            DataGridViewEX2.AlternatingRowsDefaultCellStyle.BackColor = Color.White
            'グリッド固定
            DataGridViewEX2.Columns(1).Frozen = True

            '線引き
            DataGridViewEX2.Columns(1).DividerWidth = 2

        Catch ex As Exception

        End Try

    End Sub

    '----------------------------------------------------------------------------------------
    ' 家賃収入ガイド表示処理
    '----------------------------------------------------------------------------------------
    Private Sub Yatin_Gaido_SET()
        Dim SysDate_yy As System.DateTime
        Dim WK_yy As String
        Dim WK_mm_ As Integer
        Dim WK_mm As String
        Dim WK_SqlS As String = ""
        Dim WK_yyyymm As String = ""
        Dim WK_Bukenuri() As String        '物件売上
        Dim WK_iRowM As Integer = 0
        Dim WK_Bukencnt As Integer = 0
        Dim WK_Bukenkei As String = ""
        Dim SqlS As String = ""
        Dim WK_BukenCD As String = ""
        Dim dbRSAD() As String
        Dim dbRSAD_k() As String
        Dim WK_BukenNM As String
        Dim WK_KeiyakuCD As Long = 0
        Dim WK_Nyu_Kin As Double
        Dim WK_KanriNM As String = ""
        Dim Wrk As String = ""
        Dim WK_YYYYMM_End As String = ""
        Dim Wk_yy_mm As String
        Dim WK_Start_yyyymm As String
        Dim WK_End_yyyymm As String
        Dim WK_Sjyk As String = ""
        Dim clmn As Integer = 0
        Dim clmn_k As Integer = 0
        Dim clmn_NYU As Integer = 0
        Dim Index As Integer
        Dim Wk_Dt As Date

        ' The rent guide offers no row to pick, so a click must not act as in the guide shown before.
        Grd_Dsp_No = ""
        ' The four-digit payment year and the first day of the payment month form the anchor for
        ' the twelve-month range.
        WK_yy = Format(CInt(Text_YY.Text) + Kei_Seiyy, "0000")
        Wk_Dt = New Date(CInt(WK_yy), CInt(Text_MM.Text), 1)
        '入金日の年月から前６ヶ月、後５ヶ月の年月を求める
        WK_Start_yyyymm = Mid((Format(Wk_Dt.AddMonths(-6), "yyyyMMDD")), 1, 6)
        ' The range runs from six months before to five months after, and only the first six
        ' characters (year and month) are kept. For example, a payment in month 3 of year Y covers
        ' 処理月 from month 9 of Y-1 to month 8 of Y, twelve months in all.
        WK_End_yyyymm = Mid((Format(Wk_Dt.AddMonths(5), "yyyyMMDD")), 1, 6)

        ' Columns 2 to 13 get headers of the form yy/mm, with the year reduced by Kei_Seiyy. This
        ' is the same key built for each record below, so data finds its column by header text.
        Wk_Dt = Wk_Dt.AddMonths(-6)
        For Index = 2 To 13
            WK_mm = Mid(Format(Wk_Dt, "yyyy/MM/DD"), 6, 2)
            WK_yy = Format(CDbl(Mid(CStr(Wk_Dt), 1, 4)) - Kei_Seiyy, "00")
            DataGridViewEX2.Columns(Index).HeaderText = WK_yy & "/" & WK_mm
            DataGridViewEX2.Columns(Index).Name = WK_yy & "/" & WK_mm
            Wk_Dt = Wk_Dt.AddMonths(1)
        Next
        '----------------------------------------------------------------------------------------------------
        '読込データの取得
        '----------------------------------------------------------------------------------------------------
        WK_SqlS = "SELECT * FROM 家賃収入情報 "
        ' 処理月 is compared with unquoted yyyymm numbers. 契約者№, 物件コード and 貸付区分 narrow the query only
        ' when filled.
        WK_SqlS = WK_SqlS & " WHERE 処理月 >= " & WK_Start_yyyymm & " AND "
        WK_SqlS = WK_SqlS & " 処理月 <= " & WK_End_yyyymm
        If Text_KeiYakuShyaNo.Text <> "" Then
            WK_SqlS = WK_SqlS & " AND 契約者№ = " & Val(Text_KeiYakuShyaNo.Text)
        End If
        If Text_BukenCD.Text <> "" Then
            WK_SqlS = WK_SqlS & " AND 物件コード = " & Val(Text_BukenCD.Text)
        End If
        If Text_KashiKbn.Text <> "" Then
            WK_SqlS = WK_SqlS & " AND 貸付区分 = " & Val(Text_KashiKbn.Text)
        End If
        ' Ordering by holder and then month keeps each holder's records together, one grid row per
        ' holder, with the records of one month next to each other.
        WK_SqlS = WK_SqlS & " ORDER BY 契約者№,処理月,データ区分"

        '複数レコード処理
        '読込データの取得

        dbRSAD = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, WK_SqlS, "家賃収入情報")

        ' The last index of the open result marks end or error. With no rows the guide is emptied
        ' and nothing is shown.
        clmn = dbRSAD.Length - 1
        If dbRSAD(clmn) = "EOF" Or dbRSAD(clmn) = "ERR" Then
            DataGridViewEX2.RowCount = WK_iRowM
            Exit Sub
        End If
        DataGridViewEX2.RowCount = WK_iRowM    '処理前にクリア
        ' Each pass fetches the next record. The loop ends when that record's last position holds
        ' "EOF" or "ERR".
        Do While dbRSAD(clmn) <> "EOF" And dbRSAD(clmn) <> "ERR"
            dbRSAD = MltRead.DbIndxMltReadFuc(DB_KBN)
            If dbRSAD(clmn) = "EOF" Or dbRSAD(clmn) = "ERR" Then
                Exit Do
            End If
            ' A change in field 6, which the code looks up as 契約者№, starts a new row with the
            ' holder's name, a six-digit number, twelve cells of "0" and reset sums. WK_KeiyakuCD
            ' starts at 0, so the first record always opens a row.
            If WK_KeiyakuCD <> Val(dbRSAD(6)) Then
                WK_iRowM = WK_iRowM + 1
                DataGridViewEX2.RowCount = WK_iRowM
                SqlS = "SELECT * FROM 契約者情報 WHERE 契約者№ = " & dbRSAD(6)
                dbRSAD_k = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlS, "契約者情報", "")
                clmn_k = dbRSAD_k.Length - 1
                If dbRSAD_k(clmn_k) <> "EOF" And dbRSAD_k(clmn_k) <> "ERR" Then
                    DataGridViewEX2.Item(1, WK_iRowM - 1).Value = dbRSAD_k(1)
                End If
                ' The number shown comes from field 0 of the holder lookup.
                DataGridViewEX2.Item(0, WK_iRowM - 1).Value = Format(CInt(dbRSAD_k(0)), "000000")
                WK_KeiyakuCD = dbRSAD(6)
                DataGridViewEX2.Item(2, WK_iRowM - 1).Value = "0"
                DataGridViewEX2.Item(3, WK_iRowM - 1).Value = "0"
                DataGridViewEX2.Item(4, WK_iRowM - 1).Value = "0"
                DataGridViewEX2.Item(5, WK_iRowM - 1).Value = "0"
                DataGridViewEX2.Item(6, WK_iRowM - 1).Value = "0"
                DataGridViewEX2.Item(7, WK_iRowM - 1).Value = "0"
                DataGridViewEX2.Item(8, WK_iRowM - 1).Value = "0"
                DataGridViewEX2.Item(9, WK_iRowM - 1).Value = "0"
                DataGridViewEX2.Item(10, WK_iRowM - 1).Value = "0"
                DataGridViewEX2.Item(11, WK_iRowM - 1).Value = "0"
                DataGridViewEX2.Item(12, WK_iRowM - 1).Value = "0"
                DataGridViewEX2.Item(13, WK_iRowM - 1).Value = "0"
                WK_Nyu_Kin = 0
                WK_KanriNM = ""
                WK_Sjyk = ""
            End If

            ' The record's 処理月 in field 3 becomes the same yy/mm key as the headers. For example
            ' 202303 with Kei_Seiyy 2018 gives "05/03".
            WK_YYYYMM = Format(CInt(Mid(dbRSAD(3), 1, 4) - Kei_Seiyy), "00") & "/" & Format(CInt(Mid(dbRSAD(3), 5, 2)), "00")
            ' The month sum restarts when the month changes. Within one month, each record adds
            ' fields 18 and 19 and rewrites the cell, so the cell ends with that month's total;
            ' for example 50,000+0 then 3,000+440 shows 53,440.
            If WK_Sjyk <> WK_YYYYMM Then
                WK_Sjyk = WK_YYYYMM
                WK_Nyu_Kin = 0
                WK_KanriNM = ""
            End If

            WK_Nyu_Kin = WK_Nyu_Kin + CDbl(dbRSAD(18)) + CDbl(dbRSAD(19))

            ' The label comes from field 16 of the latest record: 1 新, 2 a blank, 3 更, 9 解. Any
            ' other value keeps the previous label.
            Select Case dbRSAD(16)
                Case 1
                    WK_KanriNM = "新"
                Case 2
                    WK_KanriNM = "　"
                Case 3
                    WK_KanriNM = "更"
                Case 9
                    WK_KanriNM = "解"
            End Select

            clmn_NYU = 0
            clmn_NYU = 2
            ' A record whose month matches no header is not shown.
            Do While clmn_NYU <= 13
                If DataGridViewEX2.Columns(clmn_NYU).HeaderText = WK_YYYYMM Then
                    DataGridViewEX2.Item(clmn_NYU, WK_iRowM - 1).Value = WK_KanriNM & " " & Format(WK_Nyu_Kin, "#,##0")
                    Exit Do
                End If
                clmn_NYU = clmn_NYU + 1
            Loop

        Loop

        ' Scrolls so that column 7, the month before the payment month, is the first scrolling
        ' column after the frozen ones.
        DataGridViewEX2.FirstDisplayedScrollingColumnIndex = 7
    End Sub

    '----------------------------------------------------------------------------------------
    ' オーナー基本情報読込処理
    '----------------------------------------------------------------------------------------
    Private Sub Ohnar_tbl_read()
        Dim SqlS As String
        Dim clmn As Integer

        ' A single owner record with ＫＥＹ = 1 is expected. If none is found the application ends.
        SqlS = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"
        Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlS, "オーナー基本情報", "オーナー基本情報は存在しません。")
        clmn = Ohnar_r.Length - 1
        If Ohnar_r(clmn) <> "EOF" And Ohnar_r(clmn) <> "ERR" Then
        Else
            Call Application.Exit()
        End If
    End Sub

    '----------------------------------------------------------------------------------------
    ' システムコントロール情報読込処理
    '----------------------------------------------------------------------------------------
    Private Sub SysCon_tbl_read()
        Dim SqlS As String
        Dim clmn As Integer

        ' The system control record is also the single row with ＫＥＹ = 1, and its absence ends the
        ' application.
        SqlS = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"
        SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlS, "システムコントロール情報", "システムコントロール情報は存在しません。")
        clmn = SysCon_r.Length - 1
        If SysCon_r(clmn) <> "EOF" And SysCon_r(clmn) <> "ERR" Then
            ' Both era labels show field 17. Field 18 is converted implicitly to the Integer year
            ' offset.
            Labe_RekiNM.Text = SysCon_r(17)
            Labe_NyuRekiNM.Text = SysCon_r(17)
            Kei_Seiyy = SysCon_r(18)
        Else
            Call Application.Exit()
        End If
    End Sub

    '----------------------------------------------------------------------------------------
    ' 入金口座情報読込処理
    '----------------------------------------------------------------------------------------
    Private Sub NyuKouza_tbl_read()
        Dim SqlS As String
        Dim r() As String
        Dim clmn As Integer

        SqlS = "SELECT * FROM 入金口座情報 "
        ' Val turns the field into a number, so a typed "05" queries account 5.
        SqlS = SqlS & "WHERE 入金口座番号 = " & Val(Text_NyuKouza.Text)
        r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlS, "入金口座情報", "入金口座情報は存在しません。")

        clmn = r.Length - 1
        If r(clmn) <> "EOF" And r(clmn) <> "ERR" Then
            ' On a match, field 1 is the account name. Otherwise focus returns to the account
            ' field.
            Labe_NyuKouzaNm.Text = r(1)
        Else
            Text_NyuKouza.Focus()
        End If
    End Sub

    '----------------------------------------------------------------------------------------
    ' 物件ヘッダー情報読込処理
    '----------------------------------------------------------------------------------------
    Private Sub BukenHed_tbl_read()
        Dim SqlS As String = ""
        Dim r() As String
        Dim clmn As Integer

        ' The query is built only when 貸付区分 is filled. Both key parts go in as numeric literals
        ' through Val.
        If Text_KashiKbn.Text <> "" Then
            SqlS = "SELECT * FROM 物件ヘッダー情報 "
            SqlS = SqlS & "WHERE 物件コード = " & Val(Text_BukenCD.Text) & " AND "
            SqlS = SqlS & "貸付区分 = " & Val(Text_KashiKbn.Text)
        End If

        r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlS, "物件ヘッダー情報", "物件ヘッダー情報は存在しません。")

        clmn = r.Length - 1
        If r(clmn) <> "EOF" And r(clmn) <> "ERR" Then
            ' On a match, field 3 is the property name. On no match the name is cleared and focus
            ' goes to 貸付区分.
            Labe_BukenNM.Text = r(3)
        Else

            Labe_BukenNM.Text = ""
            Text_KashiKbn.Focus()
        End If
    End Sub

    '----------------------------------------------------------------------------------------
    ' 契約者読込処理
    '----------------------------------------------------------------------------------------
    Private Sub Keiyaku_tbl_read()
        Dim SqlS As String
        Dim r() As String
        Dim clmn As Integer

        SqlS = "SELECT * FROM 契約者情報 "
        SqlS = SqlS & "WHERE 契約者№ = " & Val(Text_KeiYakuShyaNo.Text)
        r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlS, "契約者情報", "契約者情報は存在しません。")
        clmn = r.Length - 1
        If r(clmn) <> "EOF" And r(clmn) <> "ERR" Then
            ' The number is rewritten to six digits, for example "42" becomes "000042".
            Text_KeiYakuShyaNo.Text = Format(CInt(r(0)), "000000")
            Labe_Name.Text = r(1)

        Else
            Labe_Name.Text = ""
            Text_KeiYakuShyaNo.Focus()
        End If

    End Sub

    '----------------------------------------------------------------------------------------
    ' 入力チェック
    '----------------------------------------------------------------------------------------
    Private Function EntChk_Proc()
        ' Fields are checked in screen order and focus goes to the first empty one. Date validity
        ' is checked in Text_DD_Leave, not here.
        If Text_YY.Text = "" Then
            Text_YY.Focus()
            Return False
        End If
        If Text_MM.Text = "" Then
            Text_MM.Focus()
            Return False
        End If
        If Text_DD.Text = "" Then
            Text_DD.Focus()
            Return False
        End If
        If Text_Nyu_Kin.Text = "" Then
            Text_Nyu_Kin.Focus()
            Return False
        End If
        If Text_FuriTesu.Text = "" Then
            Text_FuriTesu.Focus()
            Return False
        End If
        If Text_YY_N.Text = "" Then
            Text_YY_N.Focus()
            Return False
        End If
        If Text_MM_N.Text = "" Then
            Text_MM_N.Focus()
            Return False
        End If

        Return True
    End Function

    '----------------------------------------------------------------------------------------
    ' データグリッド書込み処理
    '----------------------------------------------------------------------------------------
    Private Function dsp_Grid()
        Dim WK_Bukencnt As Integer = 0
        Dim Index As Integer = 0
        Dim dbRSRD() As String
        Dim dbRSAD() As String
        Dim dbRSAD_s() As String
        Dim clmn As Integer             '明細列
        Dim clmn_s As Integer
        Dim clmn_re As Integer
        Dim clmn_k As Integer
        Dim Wkb As Integer
        Dim iKmkCount As Integer
        Dim sqlS As String
        Dim WK_SqlS As String
        Dim WK_BukenCD As String
        Dim WK_Nyu_Kin As Double
        Dim WK_KanriNM As String = ""
        Dim WK_YYYYMM As String = ""
        Dim Wrk As String = ""
        Dim WK_YYYYMM_End As String = ""
        Dim Wil_yy As String
        Dim WK_Keiyaku As String = ""
        Dim WK_Kasikbn As String = ""
        Dim WK_clmn As Integer = 0
        Dim i As Integer
        Dim nyu_goukei As Double = 0
        Dim meisai_goukei As Double = 0
        Dim Sysyym As String
        Dim WK_Sysyym As String
        Dim j As Integer = 0
        '複数レコード処理
        '読込データの取得
        '契約№と何月分で読み取る

        Dim iRowM As Integer
        Dim tairyuu As Double  '行合計
        Dim ryutu_flg As String
        Dim new_col As Integer
        Dim row_count As Integer
        Dim tate_goukei(11) As String    '縦の合計を行う

        ' Without a holder or billing month nothing is loaded, and False is returned silently.
        If Text_KeiYakuShyaNo.Text = "" Then
            Return False
        End If
        If Text_YY_N.Text = "" Then
            Return False
        End If
        If Text_MM_N.Text = "" Then
            Return False
        End If

        ' Slots 1 to 10 hold column totals for display orders 1 to 10, and slot 11 holds the grand
        ' total. An empty slot means that column received no value.
        For Index = 0 To 11
            tate_goukei(Index) = ""
        Next
        ' Example: billing year "05", month "4" and Kei_Seiyy 2018 give "202304".
        Sysyym = Format(CInt(Text_YY_N.Text) + Kei_Seiyy, "0000") & Format(CInt(Text_MM_N.Text), "00")
        WK_Sysyym = Sysyym

        ' Same filter and ORDER BY as File_INS_UP_Proc, so the saving code meets the records in
        ' the order their amounts were laid into the grid. Records with データ区分 9 are excluded.
        WK_SqlS = "SELECT * FROM 入金予定情報 "
        WK_SqlS = WK_SqlS & " WHERE 契約者№ = " & Val(Text_KeiYakuShyaNo.Text) & " AND "
        WK_SqlS = WK_SqlS & " 処理月 = " & Sysyym & " AND "
        WK_SqlS = WK_SqlS & " データ区分 <> 9 "
        If Text_BukenCD.Text <> "" Then
            WK_SqlS = WK_SqlS & " AND 物件コード = " & Val(Text_BukenCD.Text)
        End If
        If Text_KashiKbn.Text <> "" Then
            WK_SqlS = WK_SqlS & " AND 貸付区分 = " & Val(Text_KashiKbn.Text)
        End If
        WK_SqlS = WK_SqlS & " ORDER BY 物件コード,貸付区分,契約№,入金処理表示順番,管理項目コード"
        '複数レコード処理
        dbRSRD = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, WK_SqlS, "入金予定情報")
        Index = dbRSRD.Length - 1
        ' With no schedule rows, a message is shown, the month is cleared and focus returns to it.
        If dbRSRD(Index) = "EOF" Or dbRSRD(Index) = "ERR" Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS997", "該当入金予定データはありません。")
            Me.Cursor = Cursors.Default
            Text_MM_N.Text = ""
            Text_MM_N.Focus()
            Return False
        End If
        iRowM = 0
        ' Rows from an earlier load are dropped before refilling.
        DataGridViewEXA1.RowCount = iRowM    '処理前にクリア

        Do While dbRSRD(Index) <> "EOF" And dbRSRD(Index) <> "ERR"
            dbRSRD = MltRead.DbIndxMltReadFuc(DB_KBN)
            If dbRSRD(Index) = "EOF" Or dbRSRD(Index) = "ERR" Then
                Exit Do
            End If
            ' A new grid row starts whenever field 6 or field 9 differs from the previous record.
            If WK_Keiyaku <> dbRSRD(6) Or WK_Kasikbn <> dbRSRD(9) Then
                iRowM = iRowM + 1
                DataGridViewEXA1.RowCount = iRowM
                WK_Keiyaku = dbRSRD(6)
                WK_Kasikbn = dbRSRD(9)
                ' The property name is read by fields 6 and 8. An unmatched lookup leaves the name
                ' cell empty.
                sqlS = "SELECT * FROM 物件ヘッダー情報 "
                sqlS = sqlS & "WHERE 物件コード = " & dbRSRD(6) & " AND "
                sqlS = sqlS & " 貸付区分 = " & dbRSRD(8)
                dbRSAD = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sqlS, "物件ヘッダー情報", "")
                clmn = dbRSAD.Length - 1
                If dbRSAD(clmn) <> "EOF" And dbRSAD(clmn) <> "ERR" Then
                    DataGridViewEXA1.Item(0, iRowM - 1).Value = dbRSAD(3)

                Else
                    DataGridViewEXA1.Item(0, iRowM - 1).Value = ""

                End If

                ' The 貸付区分 label comes from fields 7 and 8. When field 7 is 1, field 8 chooses 部屋
                ' (1) or 駐車場 (2); 7 = 2 gives 駐車場, 7 = 3 gives 土地, and anything else is blank.
                If dbRSRD(7) = 1 And dbRSRD(8) = 1 Then
                    DataGridViewEXA1.Item(1, iRowM - 1).Value = "部　屋"
                ElseIf dbRSRD(7) = 1 And dbRSRD(8) = 2 Then
                    DataGridViewEXA1.Item(1, iRowM - 1).Value = "駐車場"
                ElseIf dbRSRD(7) = 2 Then
                    DataGridViewEXA1.Item(1, iRowM - 1).Value = "駐車場"
                ElseIf dbRSRD(7) = 3 Then
                    DataGridViewEXA1.Item(1, iRowM - 1).Value = "土　地"
                Else
                    DataGridViewEXA1.Item(1, iRowM - 1).Value = ""
                End If

                ' Field 9 is shown as six zero-padded digits.
                DataGridViewEXA1.Item(2, iRowM - 1).Value = Format(CInt(dbRSRD(9)), "000000")
            End If
            ' Field 12 picks the column: order n goes to column n+2. Order 1 lands in column 3,
            ' headed 賃貸料, and order 2 in column 4, headed by field 10. Records sharing an order
            ' share a column, whose header takes the last record's name.
            clmn = CInt(dbRSRD(12)) + 2
            WK_clmn = CInt(dbRSRD(12))
            If clmn = 3 Then
                DataGridViewEXA1.Columns(clmn).HeaderText = "賃貸料"
                DataGridViewEXA1.Columns(clmn).Name = "賃貸料"
            Else
                DataGridViewEXA1.Columns(clmn).HeaderText = dbRSRD(10)
                DataGridViewEXA1.Columns(clmn).Name = dbRSRD(10)
            End If


            If DataGridViewEXA1.Item(clmn, iRowM - 1).Value = "" Then
                DataGridViewEXA1.Item(clmn, iRowM - 1).Value = "0"
            End If

            ' The cell takes the amount in field 22, replacing the "0" set just above.
            DataGridViewEXA1.Item(clmn, iRowM - 1).Value = Format(CDbl(dbRSRD(22)), "#,##0")
            If tate_goukei(WK_clmn) = "" Then tate_goukei(WK_clmn) = 0
            tate_goukei(WK_clmn) = CDbl(tate_goukei(WK_clmn)) + CDbl(dbRSRD(22))

            ' Only cells that received a value are opened for editing here.
            DataGridViewEXA1.Item(clmn, iRowM - 1).ReadOnly = False

            '横合計を求める。
            If DataGridViewEXA1.Item(13, iRowM - 1).Value = "" Then
                DataGridViewEXA1.Item(13, iRowM - 1).Value = "0"
            End If

            ' Row total: the current value of column 13 plus this amount. For example 80,000 then
            ' 5,000 on one row gives "85,000", while slot 11 collects the same amounts across all
            ' rows.
            tairyuu = CDbl(DataGridViewEXA1.Item(13, iRowM - 1).Value)
            tairyuu = tairyuu + CDbl(dbRSRD(22))

            '縦合計を求める。
            If tate_goukei(11) = "" Then tate_goukei(11) = 0
            ' The grand total grows by the same amounts as the row totals.
            tate_goukei(11) = CDbl(tate_goukei(11)) + CDbl(dbRSRD(22))

            DataGridViewEXA1.Item(13, iRowM - 1).Value = Format(tairyuu, "#,##0")

        Loop
        Dim int_no As Integer
        ' Filled slots are formatted with separators, and unused slots stay "".
        For int_no = 1 To 11
            If tate_goukei(int_no) <> "" Then
                tate_goukei(int_no) = Format(CDbl(tate_goukei(int_no)), "#,##0")
            End If
        Next

        Dim row(13) As String

        ' The total row is appended as the grid's last row, with column totals 1 to 10 and the
        ' grand total in column 13. The rest of the form treats the last row as the total row.
        row(0) = "合　　計"
        row(1) = ""
        row(2) = ""
        row(3) = tate_goukei(1)
        row(4) = tate_goukei(2)
        row(5) = tate_goukei(3)
        row(6) = tate_goukei(4)
        row(7) = tate_goukei(5)
        row(8) = tate_goukei(6)
        row(9) = tate_goukei(7)
        row(10) = tate_goukei(8)
        row(11) = tate_goukei(9)
        row(12) = tate_goukei(10)
        row(13) = tate_goukei(11)

        DataGridViewEXA1.Rows.Add(row)

        Dim row_count2 As Integer
        row_count2 = DataGridViewEXA1.RowCount - 1

        For int_no = 0 To DataGridViewEXA1.Rows(row_count2).Cells.Count - 1
            ' Every cell of the total row is coloured yellow.
            DataGridViewEXA1.Rows(row_count2).Cells(int_no).Style.BackColor = Color.Yellow
        Next
        '合計行の空列を削除する。
        For int_no = 1 To 11
            If tate_goukei(int_no) = "" Then
                DataGridViewEXA1.Columns.Remove("")
            End If
        Next

        ' The grand total is kept without separators, for example 85000.
        Grid_Goukei = Format(CDbl(tate_goukei(11)), "##0")
        ' Totalling in CellEndEdit is switched on only now that the grid is complete.
        dsp_Grid_Sw = "ON"    '家賃収入入力データグリッド表示

        '伝票行の合計を求める

        row_count = DataGridViewEXA1.RowCount - 1
        new_col = DataGridViewEXA1.ColumnCount - 1
        ' The label shows the grand total from the bottom-right cell, which the callers compare
        ' with Labe_Goukei.
        Label_MeisaiGoukei.Text = Format(CDbl(DataGridViewEXA1.Item(new_col, row_count).Value), "#,###0")
        Return True

    End Function


    ''' <summary>
    ''' Returns True only after every insert, every schedule update, the counter update and the
    ''' close have all succeeded.
    ''' </summary>
    Private Function File_INS_UP_Proc()

        Dim Index As Integer
        Dim dbRSAD() As String
        Dim dbRSKA() As String
        Dim SqlS As String = ""
        Dim WK_SqlS As String = ""
        Dim Yatin_No As Double = 0      '家賃収入№
        Dim nyu_gdk As Double = 0     '初回明細判定
        Dim WK_YYYYMM_End As String
        Dim clmn_k As Integer = 0
        Dim new_col As Integer
        Dim row_count As Integer
        Dim colNo As Integer
        Dim rowNo As Integer
        Dim hensu_kouba As String = ""
        Dim hensu As String = ""
        Dim hensu_kmkcd As String = ""

        'データベースＯＰＥＮ
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
            ' If the write connection cannot be opened, nothing is written and False is returned.
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            Return False
        End If


        '入金予定情報
        WK_YYYYMM_End = Format(CInt(Text_YY_N.Text) + Kei_Seiyy, "0000") & Format(CInt(Text_MM_N.Text), "00")

        ' The schedule is re-read with the same filter and order dsp_Grid used, so the records
        ' arrive in the order of the grid's filled cells.
        SqlS = "SELECT * FROM 入金予定情報 "
        SqlS = SqlS & " WHERE 契約者№ = " & Val(Text_KeiYakuShyaNo.Text) & " AND "
        SqlS = SqlS & " 処理月 = " & WK_YYYYMM_End & " AND "
        SqlS = SqlS & " データ区分 <> 9 "
        If Text_BukenCD.Text <> "" Then
            SqlS = SqlS & " AND 物件コード = " & Val(Text_BukenCD.Text)
        End If
        If Text_KashiKbn.Text <> "" Then
            SqlS = SqlS & " AND 貸付区分 = " & Val(Text_KashiKbn.Text)
        End If
        SqlS = SqlS & " ORDER BY 物件コード,貸付区分,契約№,入金処理表示順番,管理項目コード"
        '複数レコード処理
        dbRSAD = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SqlS, "入金予定情報")
        Index = dbRSAD.Length - 1
        If dbRSAD(Index) = "EOF" Or dbRSAD(Index) = "ERR" Then
        Else
            nyu_gdk = 0
            ' The next 家賃収入№ is seeded from field 21 of the system control record loaded earlier.
            Yatin_No = CDbl(SysCon_r(21))
            ' Limits of the cell walk: the last detail row and the last detail column, leaving out
            ' the total row and total column. The walk starts at the first detail cell.
            row_count = DataGridViewEXA1.RowCount - 2
            new_col = DataGridViewEXA1.ColumnCount - 2
            colNo = 3
            rowNo = 0


            '入金予定情報処理
            Do While dbRSAD(Index) <> "EOF" And dbRSAD(Index) <> "ERR"
                dbRSAD = MltRead.DbIndxMltReadFuc(DB_KBN)
                If dbRSAD(Index) = "EOF" Or dbRSAD(Index) = "ERR" Then
                    Exit Do

                Else
                    '管理項目情報を求める。

                    WK_SqlS = "SELECT * FROM 管理項目情報 WHERE 管理項目コード = " & dbRSAD(4)
                    ' Each record's 管理項目 (field 4) is looked up for fields 2 and 4, which go into
                    ' the insert. When no item is found, both become 0.
                    dbRSKA = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, WK_SqlS, "管理項目情報", "")
                    clmn_k = dbRSKA.Length - 1
                    If dbRSKA(clmn_k) <> "EOF" And dbRSKA(clmn_k) <> "ERR" Then
                    Else
                        dbRSKA(4) = 0
                        dbRSKA(2) = 0
                    End If

                End If
                ' The walk moves across a row and then down to the next, stopping at the next
                ' filled cell. Each schedule record is thus paired with the next filled cell in
                ' reading order, which relies on dsp_Grid having filled the cells in record order.
                Do While rowNo <= row_count
                    If DataGridViewEXA1.Item(colNo, rowNo).Value <> "" Then
                        Exit Do
                    Else
                        colNo = colNo + 1   '項目列へ
                        '最終列までいったとき
                        If colNo > new_col Then
                            colNo = 3
                            rowNo = rowNo + 1
                        End If
                    End If
                Loop
                ' The first record carries the transfer fee: its 入金金額 is the cell minus the fee,
                ' and 振込手数料 is the fee. For example, a cell of 80,000 with fee 440 gives 79,560
                ' and 440, and a later 5,000 cell gives 5,000 and 0.
                If nyu_gdk = 0 Then

                    hensu_kouba = Format(CDbl(DataGridViewEXA1.Item(colNo, rowNo).Value), "##0")
                    hensu = Format(CDbl(Text_FuriTesu.Text), "##0")
                    hensu_kmkcd = CStr(CDbl(hensu_kouba) - CDbl(hensu))
                    nyu_gdk = 1
                Else
                    hensu_kouba = Format(CDbl(DataGridViewEXA1.Item(colNo, rowNo).Value), "##0")
                    hensu_kmkcd = Format(CDbl(DataGridViewEXA1.Item(colNo, rowNo).Value), "##0")
                    hensu = CStr(0)
                End If

                ' The cursor moves past the used cell so the next record cannot take it again.
                colNo = colNo + 1
                '最終列までいったとき
                If colNo > new_col Then
                    colNo = 3
                    rowNo = rowNo + 1
                End If

                SqlS = ""
                SqlS = "INSERT INTO 家賃収入情報( "
                SqlS = SqlS & "家賃収入№,"
                SqlS = SqlS & "賃貸契約№,"
                SqlS = SqlS & "更新回数,"
                SqlS = SqlS & "処理月,"
                SqlS = SqlS & "入金日,"
                SqlS = SqlS & "管理項目コード,"
                SqlS = SqlS & "契約者№,"
                SqlS = SqlS & "物件コード,"
                SqlS = SqlS & "物件区分,"
                SqlS = SqlS & "貸付区分,"
                SqlS = SqlS & "契約№,"
                SqlS = SqlS & "管理項目名,"
                SqlS = SqlS & "入金処理表示順番,"
                SqlS = SqlS & "入金予定金額,"
                SqlS = SqlS & "入金予定年月,"
                SqlS = SqlS & "入金口座,"
                SqlS = SqlS & "データ区分,"
                SqlS = SqlS & "預かり金,"
                SqlS = SqlS & "入金金額,"
                SqlS = SqlS & "振込手数料,"
                SqlS = SqlS & "勘定科目ｺｰﾄﾞ,"
                SqlS = SqlS & "集計区分,"
                SqlS = SqlS & "決算更新区分,"
                SqlS = SqlS & "支払い方法,"
                SqlS = SqlS & "精算金,"
                SqlS = SqlS & "解約日,"
                SqlS = SqlS & "入金予定№,"
                SqlS = SqlS & "ＵＰＤ日付,"
                SqlS = SqlS & "ＵＰＤ時間) "
                SqlS = SqlS & "VALUES("
                ' Yatin_No is the 家賃収入№ for this row and rises by one after each successful insert.
                SqlS = SqlS & CStr(Yatin_No) & ","                '家賃収入№
                SqlS = SqlS & dbRSAD(1) & ","                   '賃貸契約№
                SqlS = SqlS & dbRSAD(2) & ","                   '更新回数
                SqlS = SqlS & dbRSAD(3) & ","                   '処理月
                SqlS = SqlS & "'" & Nyu_YYYYMMDD & "',"         '入金日
                SqlS = SqlS & dbRSAD(4) & ","                   '管理項目コード
                SqlS = SqlS & dbRSAD(5) & ","                   '契約者№
                SqlS = SqlS & dbRSAD(6) & ","                   '物件コード
                SqlS = SqlS & dbRSAD(7) & ","                   '物件区分
                SqlS = SqlS & dbRSAD(8) & ","                   '貸付区分
                SqlS = SqlS & dbRSAD(9) & ","                   '契約№
                ' The item name is quoted with any apostrophe doubled, so a name with one
                ' apostrophe is written with two. The other schedule fields go in unquoted.
                SqlS = SqlS & "'" & Replace(dbRSAD(10), "'", "''") & "',"   '管理項目名
                SqlS = SqlS & dbRSAD(12) & ","                  '入金処理表示順番
                SqlS = SqlS & dbRSAD(11) & ","                  '入金予定金額
                SqlS = SqlS & dbRSAD(13) & ","                  '入金予定年月
                SqlS = SqlS & dbRSAD(15) & ","                  '入金口座
                SqlS = SqlS & dbRSAD(16) & ","                  'データ区分
                SqlS = SqlS & "0,"                              '預かり金
                SqlS = SqlS & hensu_kmkcd & ","                 '入金金額
                SqlS = SqlS & hensu & ","                       '振込手数料
                SqlS = SqlS & dbRSKA(2) & ","                   '勘定科目ｺｰﾄﾞ
                SqlS = SqlS & dbRSKA(4) & ","                   '集計区分
                SqlS = SqlS & "0,"                              '決算更新区分
                SqlS = SqlS & "0,"                              '支払い方法
                SqlS = SqlS & "0,"                              '精算金
                SqlS = SqlS & "'" & "00000000" & "',"           '解約日
                SqlS = SqlS & dbRSAD(0) & ","                   '入金予定№
                SqlS = SqlS & "'" & UP_YMD & "',"               'ＵＰＤ日付
                SqlS = SqlS & "'" & UP_TIME & "')"              'ＵＰＤ時間

                ' A failed insert shows a message and returns False at once, so later records are
                ' not processed.
                If MltIO.DbIndxMltKouFuc(DB_KBN, SqlS) = False Then
                    'データ更新
                    Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
                    Return False
                Else
                    Yatin_No = Yatin_No + 1
                    ' The schedule's received amount becomes the cell amount, fee included, plus
                    ' field 18 already recorded. For example 30,000 + 50,000 = 80,000.
                    hensu_kouba = CDbl(hensu_kouba) + CDbl(dbRSAD(18))

                    SqlS = ""
                    SqlS = SqlS & "UPDATE 入金予定情報 SET "
                    SqlS = SqlS & " 入金日 = '" & Nyu_YYYYMMDD & "',"
                    SqlS = SqlS & " 入金金額 = " & hensu_kouba
                    ' Reaching or passing field 22, the amount dsp_Grid showed, marks the schedule
                    ' with 入金完了区分 9.
                    If CDbl(hensu_kouba) >= CDbl(dbRSAD(22)) Then
                        SqlS = SqlS & ", 入金完了区分 = 9"
                    End If
                    SqlS = SqlS & " WHERE "
                    ' Each schedule row is updated by its own number in field 0.
                    SqlS = SqlS & " 入金予定№ = " & dbRSAD(0)

                    If MltIO.DbIndxMltKouFuc(DB_KBN, SqlS) = False Then
                        'データ更新
                        Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                        Return False
                    End If

                End If

            Loop
            ' The next free number is written back. For example, a start of 120 with three inserts
            ' stores 123, which the reread in Text_kaku_Leave picks up.
            SqlS = ""
            SqlS = SqlS & "UPDATE システムコントロール情報 SET "
            SqlS = SqlS & " 家賃収入№ = " & CStr(Yatin_No) & " "
            SqlS = SqlS & " WHERE "
            SqlS = SqlS & " ＫＥＹ = 1"

            If MltIO.DbIndxMltKouFuc(DB_KBN, SqlS) = False Then
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
                Return False
            End If

            'ロックＣＬＯＳＥ
            If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
                ' The close comes after every statement, and a failed close also returns False.
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
                Return False
            End If

            ' Reached only after the counter update and the close have both succeeded.
            Return True

        End If

        ' Reached only when the schedule query returned no rows or an error; the transaction
        ' opened above is closed so that it does not keep the database locked.
        Call MltIO.DbIndxMltKouCloseFuc(DB_KBN)
        Return False

    End Function

End Class
