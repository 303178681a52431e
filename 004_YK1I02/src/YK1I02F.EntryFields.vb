' Handles keyboard navigation and field-by-field entry of one payment record: an action code, a
' property code with its lending category, a contract holder number, a transfer date, an amount
' with a transfer fee, and a breakdown grid whose totals must match. Load turns on KeyPreview, so
' the form-level KeyDown runs first; it moves focus on Enter and the arrow keys and sets
' Key_Up_Sw, which the amount and fee Leave handlers read to skip their checks when the user moves
' back up. Each text box's Enter handler reconfigures the shared clsNum object and the hint in
' Labe_Memo. Each Leave handler validates its field and either sends focus back or starts the next
' lookup. F9 fills DataGridViewEX2 with a guide list and records which list is shown in
' Grd_Dsp_No, while the amount-plus-fee total in Labe_Goukei is compared with Label_MesaiGoukei,
' which the grid's CellEndEdit recomputes from row and column sums.
Partial Public Class YK1I02F
    Inherits System.Windows.Forms.Form


#Region "コントロール キー押下処理"
    ''' <summary>
    ''' Because KeyPreview is on, this runs before the focused control sees the key. Enter and Down
    ''' move forward in tab order and Shift reverses them, while Up moves backward unless Shift is
    ''' held. Ctrl combinations are left alone. No navigation happens while either grid is active or
    ''' when the active control has no name, so the grids keep their own key handling. Escape ends
    ''' the application from anywhere.
    ''' </summary>
    Private Sub YK1I02F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Both flags are cleared on every key press, so "ON" describes only the most recent key
        ' when a Leave handler fires as a result of it.
        Key_Up_Sw = ""
        Key_Dwn_Sw = ""

        If Me.ActiveControl.Name <> "DataGridViewEXA1" And Me.ActiveControl.Name <> "DataGridViewEX2" And Me.ActiveControl.Name <> "" Then
            If e.KeyCode = Keys.Enter And e.Control = False Then
                SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            ''↓ｷｰ
            If e.KeyCode = Keys.Down And e.Control = False Then
                Key_Dwn_Sw = "ON"

                SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            ''↑ｷｰ
            If e.KeyCode = Keys.Up And e.Control = False Then
                ' Text_Nyu_Kin_Leave and Text_FuriTesu_Leave check this flag to skip validation
                ' when the user moves back up.
                Key_Up_Sw = "ON"

                SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If
        End If
        ''Escキー取得
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If

    End Sub

    ''' <summary>
    ''' Enter has already moved focus in KeyDown, and marking its character handled stops it from
    ''' reaching the focused control as input.
    ''' </summary>
    Private Sub YK1I02F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            '既定の処理をキャンセルする
            e.Handled = True
        End If
    End Sub
#End Region

#Region "フォームロード処理"
    ''' <summary>
    ''' Reads four required settings through Iniset in a fixed order. Any setting that comes back
    ''' empty, or a start year of zero, closes the application before the screen is initialised.
    ''' </summary>
    Private Sub YK1I02F_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '----- KEY DOWN EVENT セット
        KeyPreview = True
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        If DB_KBN = "" Then
            Application.Exit()
            Exit Sub
        End If
        DB_SET = Iniset.ComminiRard("DB_SET")   ''ロードセット
        If DB_SET = "" Then
            Application.Exit()
            Exit Sub
        End If
        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then
            Application.Exit()
            Exit Sub
        End If
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If

        ' The year count is the current year minus the configured start year. For example, a
        ' Sys_date year of 2024 with a start value of 2019 gives 5, which appears as "05" after
        ' the configured name.
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")
        ''画面項目クリヤー
        dsp_init(0)
        Me.Text = PG_ID & "[" & PG_NAME & "] "

    End Sub

#End Region

    ''' <summary>
    ''' On each tick the status label shows the prefix built in Load, then the result of
    ''' DspDateTimeFuc from its fifth character onward, so its first four characters are dropped,
    ''' followed by trailing spaces.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) & "     "
    End Sub
#Region "キーパンチャー　入金・調整区分"

    ''' <summary>
    ''' Each Enter handler reconfigures the one shared clsNum object for the field gaining focus, so
    ''' its settings follow focus. Here they allow a single digit with no commas or decimals.
    ''' </summary>
    Private Sub Text_Mod_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Mod.Enter
        With clsNum
            .SetText(Text_Mod)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        ' The hint is padded with spaces so the Esc note sits at the right of the label; other
        ' fields use different padding for the same layout.
        Labe_Memo.Text = "１：変更　　３：削除" & Space(59) & "Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' Only 1 (change) or 3 (delete) is accepted. Any other value leaves Labe_ModNM empty, which
    ''' clears the code and returns focus to it. Change enables the amount and fee fields, while
    ''' delete disables them; both keep a white background. An empty code may leave without any
    ''' check.
    ''' </summary>
    Private Sub Text_Mod_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Mod.Leave
        If Text_Mod.Text <> "" Then
            Labe_ModNM.Text = ""
            Select Case Text_Mod.Text
                Case 1
                    Labe_ModNM.Text = "変更"
                    Text_Nyu_Kin.BackColor = Color.White
                    Text_FuriTesu.BackColor = Color.White
                    Text_Nyu_Kin.Enabled = True
                    Text_FuriTesu.Enabled = True
                Case 3
                    Labe_ModNM.Text = "削除"
                    Text_Nyu_Kin.BackColor = Color.White
                    Text_FuriTesu.BackColor = Color.White
                    Text_Nyu_Kin.Enabled = False
                    Text_FuriTesu.Enabled = False
            End Select
            If Labe_ModNM.Text = "" Then
                Text_Mod.Text = ""
                Text_Mod.Focus()
                Exit Sub
            End If
        End If
    End Sub
#End Region

#Region "キーパンチャー　物件コード取得"
    ''' <summary>
    ''' Property codes take up to six digits, with ZeroStart turned on, unlike the action code.
    ''' </summary>
    Private Sub Text_BukenCD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukenCD.Enter
        With clsNum
            .SetText(Text_BukenCD)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]" & Space(71) & "Ｅｓｃ：終了"
    End Sub
    ''' <summary>
    ''' Enter, Right or Down on an empty property code jumps straight to the contract holder number,
    ''' skipping the lending category.
    ''' </summary>
    Private Sub Text_BukenCD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukenCD.KeyDown
        Dim sql_where As String = ""
        ''Enter ?
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            If Text_BukenCD.Text = "" Then
                Text_KeiYakuShyaNo.Focus()
            End If
        End If
        If e.KeyCode = Keys.F9 Then
            ' The guide query is filtered on the deletion-date column and sorted by code, then by
            ' category. On success Grd_Dsp_No becomes 3 and the grid takes focus; on failure the
            ' marker is cleared and focus stays on the code.
            GaidoSet.Gaido_Set(DataGridViewEX2, 3)
            sql_where = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            sql_where = sql_where & " ORDER BY 物件コード,貸付区分"
            If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX2, DB_KBN, DB_SET, sql_where) = True Then
                ''ガイド表示情報
                Grd_Dsp_No = 3
                DataGridViewEX2.Focus()
            Else
                Grd_Dsp_No = ""
                Text_BukenCD.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clearing the property code also clears the lending category and both name labels, so no
    ''' stale property details stay on screen.
    ''' </summary>
    Private Sub Text_BukenCD_LostFocus(sender As Object, e As System.EventArgs) Handles Text_BukenCD.LostFocus
        If Text_BukenCD.Text = "" Then
            Text_KashiKbn.Text = ""
            Labe_KasiKbnNm.Text = ""
            Labe_BukenNM.Text = ""
        End If
    End Sub
#End Region

#Region "キーパンチャー　貸付区分"
    Private Sub Text_KashiKbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KashiKbn.Enter
        With clsNum
            .SetText(Text_KashiKbn)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "１：部屋　　２：駐車場" & Space(73) & "Ｅｓｃ：終了"
    End Sub
    ''' <summary>
    ''' A non-zero category needs a property code first; otherwise focus goes back to the code. Only
    ''' 1 and 2 fill Labe_KasiKbnNm, and any other digit keeps its text and takes focus again. Once
    ''' both values are valid, BukenHed_tbl_read is called. An empty or "0" category only clears the
    ''' name label, with no lookup.
    ''' </summary>
    Private Sub Text_KashiKbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KashiKbn.Leave
        If Text_KashiKbn.Text <> "" And Text_KashiKbn.Text <> "0" Then
            If Text_BukenCD.Text = "" Then
                Text_BukenCD.Focus()
                Exit Sub
            End If
        End If
        Labe_KasiKbnNm.Text = ""
        If Text_KashiKbn.Text <> "" And Text_KashiKbn.Text <> "0" Then
            Select Case Text_KashiKbn.Text
                Case 1
                    Labe_KasiKbnNm.Text = "部屋"
                Case 2
                    Labe_KasiKbnNm.Text = "駐車場"
            End Select
            If Labe_KasiKbnNm.Text = "" Then
                Text_KashiKbn.Focus()
                Exit Sub
            End If
            ''物件情報取得処理--->
            BukenHed_tbl_read()
        End If

    End Sub

#End Region

#Region "キーパンチャー　契約者№取得"
    ''' <summary>
    ''' Entering this field resets the screen with dsp_init(1) and blanks the date, amount, fee,
    ''' total and account fields, so each holder's payment is keyed into empty fields.
    ''' </summary>
    Private Sub Text_KeiYakuShyaNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuShyaNo.Enter
        With clsNum
            .SetText(Text_KeiYakuShyaNo)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]" & Space(71) & "Ｅｓｃ：終了"

        dsp_init(1)
        Text_YY.Text = ""
        Text_MM.Text = ""
        Text_DD.Text = ""
        Text_Nyu_Kin.Text = ""
        Text_FuriTesu.Text = ""
        Labe_YY_N.Text = ""
        Labe_MM_N.Text = ""
        Labe_Goukei.Text = ""
        Label_KouzaNo.Text = ""
        Labe_NyuKouzaNm.Text = ""

    End Sub
    ''' <summary>
    ''' F9 chooses between two guide queries. With no property code it lists every contract holder;
    ''' with a code it joins holders to lease headers for that property. Both set Grd_Dsp_No to 2 on
    ''' success.
    ''' </summary>
    Private Sub Text_KeiYakuShyaNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KeiYakuShyaNo.KeyDown
        Dim sql_where As String = ""

        If e.KeyCode = Keys.F9 Then
            GaidoSet.Gaido_Set(DataGridViewEX2, 2)
            If Text_BukenCD.Text = "" Then
                sql_where = "SELECT * FROM 契約者情報 ORDER BY 契約者№"
                If GaidoSet.Tbl_Sel_Set_2(DataGridViewEX2, DB_KBN, DB_SET, sql_where) = True Then
                    ''ガイド表示情報
                    Grd_Dsp_No = 2
                    DataGridViewEX2.Focus()
                Else
                    Grd_Dsp_No = ""
                    Text_KeiYakuShyaNo.Focus()
                End If
            Else
                sql_where = "SELECT 契約者情報.*, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO"
                sql_where = sql_where & " FROM 契約者情報 INNER JOIN 賃貸契約ヘッダー情報 ON 契約者情報.契約者№ = 賃貸契約ヘッダー情報.契約者№ "
                ' Val turns the code into a number before it is spliced into the SQL, so "000123"
                ' is written as 123.
                sql_where = sql_where & " WHERE 賃貸契約ヘッダー情報.物件コード = " & Val(Text_BukenCD.Text) & "  "
                sql_where = sql_where & " ORDER BY 契約者情報.契約者№"
                If GaidoSet.Tbl_Sel_Set_21(DataGridViewEX2, DB_KBN, DB_SET, sql_where) = True Then
                    ''ガイド表示情報
                    Grd_Dsp_No = 2
                    DataGridViewEX2.Focus()
                Else
                    Grd_Dsp_No = ""
                    Text_KeiYakuShyaNo.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' An empty number clears the holder name, and a non-empty one is looked up through
    ''' Keiyaku_tbl_read each time focus leaves.
    ''' </summary>
    Private Sub Text_KeiYakuShyaNo_Leave(sender As Object, e As System.EventArgs) Handles Text_KeiYakuShyaNo.Leave
        Dim sql_where As String = ""
        If Text_KeiYakuShyaNo.Text = "" Then
            Labe_Name.Text = ""
        End If

        If Text_KeiYakuShyaNo.Text <> "" Then
            ''契約者情報取得処理--->
            Keiyaku_tbl_read()
        End If

    End Sub


#End Region


#Region "キーパンチャー 振込明細　年を取得"
    ''' <summary>
    ''' Year, month and day each take two digits. The F9 hint appears only once a contract holder
    ''' number is present, because the guide needs one.
    ''' </summary>
    Private Sub Text_YY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY.Enter
        With clsNum
            .SetText(Text_YY)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        If Text_KeiYakuShyaNo.Text <> "" Then
            Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]" & Space(71) & "Ｅｓｃ：終了"
        End If
    End Sub
    ''' <summary>
    ''' F9 runs dsp_Gaido_yatin and then Yatin_Gaido_SET, and moves focus to the grid with
    ''' Grd_Dsp_No set to 9 only when rows came back. With no holder number or no rows, focus stays
    ''' here. The month and day fields repeat this behaviour.
    ''' </summary>
    Private Sub Text_YY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_YY.KeyDown

        If e.KeyCode = Keys.F9 Then
            If Text_KeiYakuShyaNo.Text <> "" Then
                ''DataGridViewEX2 表示処理
                dsp_Gaido_yatin()
                Yatin_Gaido_SET()
                If DataGridViewEX2.RowCount > 0 Then
                    Grd_Dsp_No = 9
                    DataGridViewEX2.Focus()
                    Labe_Memo.Text = "[Ｆ９＝行選択]" & Space(63) & "Ｅｓｃ：終了"
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The year is not checked on leaving; Text_DD_Leave validates year, month and day together
    ''' once a day is entered.
    ''' </summary>
    Private Sub Text_YY_Leave(sender As Object, e As System.EventArgs) Handles Text_YY.Leave

    End Sub


#End Region

#Region "キーパンチャー 振込明細　月を取得"
    Private Sub Text_MM_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM.Enter
        With clsNum
            .SetText(Text_MM)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        If Text_KeiYakuShyaNo.Text <> "" Then
            Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]" & Space(71) & "Ｅｓｃ：終了"
        End If

    End Sub
    Private Sub Text_MM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_MM.KeyDown

        If e.KeyCode = Keys.F9 Then
            If Text_KeiYakuShyaNo.Text <> "" Then
                ''DataGridViewEX2 表示処理
                dsp_Gaido_yatin()
                Yatin_Gaido_SET()
                If DataGridViewEX2.RowCount > 0 Then
                    Grd_Dsp_No = 9
                    DataGridViewEX2.Focus()
                    Labe_Memo.Text = "[Ｆ９＝行選択] "
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' An empty month may leave; if a day is entered later, Text_DD_Leave sends focus back here.
    ''' For example, "13" is cleared, while "07" passes as 7.
    ''' </summary>
    Private Sub Text_MM_Leave(ByVal sender As Object, e As System.EventArgs) Handles Text_MM.Leave
        If Text_MM.Text <> "" Then
            ' Compared as a number against 1 and 12; a rejected month is cleared and keeps focus.
            If Val(Text_MM.Text) < 1 Or Val(Text_MM.Text) > 12 Then
                Text_MM.Text = ""
                Text_MM.Focus()
                Exit Sub
            End If
        End If
    End Sub
#End Region
#Region "キーパンチャー 振込明細　日を取得"
    ''' <summary>
    ''' The day text is cleared each time the field is entered, so a previously keyed day is not
    ''' carried over.
    ''' </summary>
    Private Sub Text_DD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DD.Enter
        With clsNum
            .SetText(Text_DD)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        If Text_KeiYakuShyaNo.Text <> "" Then
            Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]" & Space(71) & "Ｅｓｃ：終了"
        End If
        Text_DD.Text = ""

    End Sub
    ''' <summary>
    ''' F9 works the same way as in the year and month fields.
    ''' </summary>
    Private Sub Text_DD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_DD.KeyDown
        Dim WK_YY As String = ""
        Dim WK_YYMMDD As String = ""
        If e.KeyCode = Keys.F9 Then
            If Text_KeiYakuShyaNo.Text <> "" Then
                ''DataGridViewEX2 表示処理
                dsp_Gaido_yatin()
                Yatin_Gaido_SET()
                If DataGridViewEX2.RowCount > 0 Then
                    Grd_Dsp_No = 9
                    DataGridViewEX2.Focus()
                    Labe_Memo.Text = "[Ｆ９＝行選択] "
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs only when a day was typed; a missing year or month sends focus there first. The
    ''' two-digit year is offset by Kei_Seiyy, the full date is checked by yymmddChkFuc, and a day
    ''' that fails the check is cleared.
    ''' </summary>
    Private Sub Text_DD_Leave(sender As Object, e As System.EventArgs) Handles Text_DD.Leave
        Dim WK_YY As String = ""
        Dim WK_YYMMDD As String = ""
        If Text_DD.Text <> "" Then
            If Text_YY.Text = "" Then
                Text_YY.Focus()
                Exit Sub
            End If
            If Text_MM.Text = "" Then
                Text_MM.Focus()
                Exit Sub
            End If
            WK_YY = CInt(Text_YY.Text) + Kei_Seiyy
            If DspYMDHMS.yymmddChkFuc(WK_YY, Text_MM.Text, Text_DD.Text, "Y") = False Then
                Text_DD.Text = ""
                Text_DD.Focus()
                Exit Sub
            End If
            ' Builds an eight-digit string: a year of 2024, month 7 and day 5 give "20240705". The
            ' check against Ohnar_r(11) is a string comparison, and a date that sorts before it
            ' shows SYS032 and clears the day.
            WK_YYMMDD = Format(CInt(WK_YY), "0000") & Format(CInt(Text_MM.Text), "00") & Format(CInt(Text_DD.Text), "00")
            If WK_YYMMDD < Ohnar_r(11) Then '-------------末日-変更
                OrgMsgBox.MsgBoxSetFunc("SYS032", "")
                Text_DD.Text = ""
                Text_DD.Focus()
                Exit Sub
            End If
            ''DataGridViewEX2 表示処理
            If Text_KeiYakuShyaNo.Text <> "" Then
                dsp_Gaido_yatin()
                Yatin_Gaido_SET()
                If DataGridViewEX2.RowCount > 0 Then
                    Grd_Dsp_No = 9
                    DataGridViewEX2.Focus()
                Else
                    OrgMsgBox.MsgBoxSetFunc("SYS997", "入金該当データはありません。")
                    Text_DD.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub

#End Region

#Region "キーパンチャー 振込明細　金額"

    ''' <summary>
    ''' Amounts allow up to nine digits with comma display. On entry, an existing value is passed
    ''' through CDbl and written back, which drops the separators for editing: "12,000" becomes
    ''' "12000".
    ''' </summary>
    Private Sub Text_Nyu_Kin_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Nyu_Kin.Enter
        With clsNum
            .SetText(Text_Nyu_Kin)
            .Comma = True
            .MaxLen = 9
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = Space(77) & "Ｅｓｃ：終了"
        If Text_Nyu_Kin.Text = "" Then Exit Sub
        Text_Nyu_Kin.Text = CDbl(Text_Nyu_Kin.Text)
    End Sub

    ''' <summary>
    ''' When the user moves up with the arrow key, Gaido_Clr runs and focus returns to the day field
    ''' without any check. Otherwise an empty amount leaves silently, a zero amount keeps focus, and
    ''' an empty fee becomes "0" so the sum can be taken.
    ''' </summary>
    Private Sub Text_Nyu_Kin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Nyu_Kin.Leave
        Dim Wkk_Nyu As Double = 0 ''入金
        Dim Wkk_fur As Double = 0 ''振込手数料
        Dim WKK_GOU As Double = 0 ''入金 ＋ 振込手数料
        If Key_Up_Sw = "ON" Then
            Gaido_Clr()
            Text_DD.Focus()
            Exit Sub
        End If
        If Text_Nyu_Kin.Text = "" Then Exit Sub

        If Val(Text_Nyu_Kin.Text) = 0 Then
            Text_Nyu_Kin.Focus()
            Exit Sub
        End If
        If Text_FuriTesu.Text = "" Then Text_FuriTesu.Text = "0"
        ''================================='
        '***  小計処理
        Wkk_Nyu = Text_Nyu_Kin.Text
        Wkk_fur = Text_FuriTesu.Text
        WKK_GOU = Wkk_Nyu + Wkk_fur
        ' The texts are converted to Double and added, so an amount of "12000" and a fee of "330"
        ' give 12330, shown as "12,330".
        Labe_Goukei.Text = Format(WKK_GOU, "#,##0")

    End Sub
#End Region

#Region "キーパンチャー 振込明細　振込手数料"

    ''' <summary>
    ''' The transfer fee uses the same nine-digit comma settings as the amount.
    ''' </summary>
    Private Sub Text_FuriTesu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_FuriTesu.Enter
        With clsNum
            .SetText(Text_FuriTesu)
            .Comma = True
            .MaxLen = 9
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = Space(77) & "Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' Does nothing when the user moved up. The amount must be non-empty and not the literal "0";
    ''' otherwise focus returns to it. An empty fee leaves without totalling.
    ''' </summary>
    Private Sub Text_FuriTesu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_FuriTesu.Leave
        Dim Wkk_Nyu As Double = 0 ''入金
        Dim Wkk_fur As Double = 0 ''振込手数料
        Dim KeiSu As Integer = 0
        Dim WKK_GOU As Double = 0 ''入金 ＋ 振込手数料
        Dim KariUK_No As String = ""
        If Key_Up_Sw = "ON" Then Exit Sub

        If Text_Nyu_Kin.Text = "" Or Text_Nyu_Kin.Text = "0" Then
            Text_Nyu_Kin.Focus()
            Exit Sub
        End If
        If Text_FuriTesu.Text = "" Then Exit Sub

        Wkk_Nyu = Text_Nyu_Kin.Text
        Wkk_fur = Text_FuriTesu.Text
        WKK_GOU = Wkk_Nyu + Wkk_fur ''小計
        Labe_Goukei.Text = Format(WKK_GOU, "#,##0")
        ' When the breakdown grid has rows, the formatted total is compared as text with
        ' Label_MesaiGoukei, which CellEndEdit formats to the same digits, so both read "12,330"
        ' when they match. A match skips the grid and goes to Text_kaku. A mismatch makes the grid
        ' a tab stop and starts at row 0, column 3, the first summed column. With no rows, focus
        ' follows the normal tab order.
        If DataGridViewEXA1.RowCount > 0 Then
            If Labe_Goukei.Text = Label_MesaiGoukei.Text Then
                ''明細画面
                DataGridViewEXA1.TabStop = False
                ''コメント
                Text_kaku.Focus()
            Else
                DataGridViewEXA1.TabStop = True  '項目にフォーカスを当て、Tabキーでの移動を可能にする
                DataGridViewEXA1.CurrentCell = DataGridViewEXA1.Rows(0).Cells(3)          '項目のカレントセルを設定
                DataGridViewEXA1.Focus()    '項目にフォーカスを当てる
            End If

        End If
    End Sub
#End Region

#Region "キーパンチャー 振込明細　内訳入力"
    ''' <summary>
    ''' Recomputes the breakdown grid after each edit. The last column holds each row's total and
    ''' the last row holds each column's total, so data rows run from 0 to RowCount - 2 and summed
    ''' columns from 3 to ColumnCount - 2.
    ''' </summary>
    Private Sub DataGridViewEXA1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEXA1.CellEndEdit
        Dim WK_Row As Integer = 0       '行枚数保管
        Dim WK_Col As Integer = 0       '列枚数保管
        Dim WK_Val As String = ""       ' 
        Dim WK_GenTotal As Double           '現時点の計
        Dim NextRow As Integer          ' 最下段
        Dim NextColumn As Integer       ' 最右段
        Dim CI As Integer               ' 縦軸
        Dim CI2 As Integer               ' 縦軸
        Dim RI As Integer               ' 横軸
        Dim StanRow As Integer = 0
        Dim StanCol As Integer = 0
        Dim YHono_Dsp As String
        Dim WK_IDO_YMD As String


        WK_Val = ""
        NextRow = DataGridViewEXA1.RowCount - 2  '最下段検証
        NextColumn = DataGridViewEXA1.ColumnCount - 1 '最右段検証

        StanCol = DataGridViewEXA1.CurrentCell.ColumnIndex
        StanRow = DataGridViewEXA1.CurrentCell.RowIndex

        ''カーソルセット
        '((右)列位置 +1)　⇒１個余分
        RI = StanCol + 1
        ' The scan below looks at the row after the edited one, starting from the column after the
        ' edited one.
        CI = StanRow + 1
        ' Detaches TextEditCtrl_KeyPress from the editing control that was just used and drops the
        ' reference, so the handler does not stay on that control.
        RemoveHandler TextEditCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress
        TextEditCtrl = Nothing
        ''行最後かを検証
        WK_Val = ""
        ' If any later cell in that next row already has a value, the scan stops and marks the row
        ' with "OK".
        Do While RI <> NextColumn
            If DataGridViewEXA1(RI, CI).Value <> "" Then
                ''行最後
                RI = NextColumn
                WK_Val = "OK"
                Exit Do
            End If
            RI = RI + 1
        Loop

        ''行の右端かチェック
        If WK_Val = "" Then
            RI = StanCol + 1
        Else
            RI = NextColumn
        End If
        ' The next row's read-only flags are reset when a later cell there has a value, or when
        ' the edited column sits just before the total column. For example, with 8 columns the
        ' total column is 7; editing column 6 in row 0 gives 7, so in row 1, columns 3 to 6 become
        ' read-only if empty and editable if filled.
        If NextColumn = RI And NextRow >= CI Then
            ''行最後
            RI = 3
            Do While RI <> NextColumn
                If DataGridViewEXA1(RI, CI).Value = "" Then
                    DataGridViewEXA1(RI, CI).ReadOnly = True
                Else
                    DataGridViewEXA1(RI, CI).ReadOnly = False
                End If
                RI = RI + 1
            Loop
        End If
        ''小数点チェック　次元項目へ
        If DataGridViewEXA1.Item(colNo, rowNo).Value = "" Then
            DataGridViewEXA1.Item(colNo, rowNo).Value = "0"
        End If
        If DataGridViewEXA1.Item(colNo, rowNo).Value <> "" Then
            DataGridViewEXA1.Item(colNo, rowNo).Value = Format(CDbl(DataGridViewEXA1.Item(colNo, rowNo).Value), "#,##0")
        End If

        Dim WK_Sline_Total As Double = 0.0
        Dim WK_Total As Double = 0.0
        Dim WK_Value As Double = 0.0
        Dim WK_Value2 As Double = 0.0

        ''横軸計算　期首残高
        For CI = 0 To NextRow
            WK_Total = 0.0
            For RI = 3 To NextColumn - 1
                If DataGridViewEXA1.Item(RI, CI).Value <> "" Then
                    WK_Value = Format(CDbl(DataGridViewEXA1.Item(RI, CI).Value), "###0")
                    WK_Total = WK_Total + WK_Value
                    DataGridViewEXA1.Item(NextColumn, CI).Value = Format(WK_Total, "#,##0")
                End If
            Next
        Next

        ' Column totals include the row-total column and are written to the last row, so the
        ' bottom-right cell ends up as the sum of all row totals.
        For RI = 3 To NextColumn
            WK_Total = 0.0
            For CI = 0 To NextRow
                If DataGridViewEXA1.Item(RI, CI).Value <> "" Then
                    WK_Value2 = Format(CDbl(DataGridViewEXA1.Item(RI, CI).Value), "###0")
                    WK_Total = WK_Total + WK_Value2
                    DataGridViewEXA1.Item(RI, NextRow + 1).Value = Format(WK_Total, "#,##0")
                End If
            Next
        Next

        ' NextRow now points at the totals row itself, so the label shows the bottom-right grand
        ' total that Text_FuriTesu_Leave compares with Labe_Goukei.
        NextRow = DataGridViewEXA1.RowCount - 1  '最下段検証
        NextColumn = DataGridViewEXA1.ColumnCount - 1 '最右段検証
        ''中計出力
        Label_MesaiGoukei.Text = Format(CDbl(DataGridViewEXA1.Item(NextColumn, NextRow).Value), "#,###0")


    End Sub
#End Region


End Class
