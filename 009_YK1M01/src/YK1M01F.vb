' Maintains the 管理項目情報 table through one form. A code typed in Text_KouCd, or picked from
' DataGridViewEX1, is looked up by Kan_tbl_read, which either fills the edit boxes and sets Up_Md
' to "1" or clears them and sets it to "0". Each text box configures the shared clsNum or clsNomal
' helper on Enter, and normalises or range-checks its own value on Leave. Leaving Text_kaku
' combines Up_Md with the typed digit into up_mode, which File_UP_Proc turns into an INSERT,
' UPDATE or DELETE built as SQL text. After a successful write, dsp_init clears the boxes and
' dsp_Grid reloads the table into the grid, using the DB_KBN and DB_SET values that Load reads
' from the INI file first.
Imports GarneNo
Public Class YK1M01F
    ''クラス定義
    Private SysErrRog As New ClassErrRog
    Private Iniset As New ClassIni
    ''' <summary>
    ''' One ClassChraTxt instance serves both name boxes; each Enter handler re-points it with
    ''' SetText and sets MaxLen, so its settings belong to whichever name box last gained focus.
    ''' </summary>
    Private clsNomal As New ClassChraTxt
    ''' <summary>
    ''' Shared by all numeric boxes the same way; every numeric Enter handler sets all six of its
    ''' properties, so no setting carries over from the previous box.
    ''' </summary>
    Private clsNum As New ClassNumTxt
    Private claComb As New ClassComboTxt
    ''' <summary>
    ''' Used by Kan_tbl_read for a single-record lookup; the last element of the array it returns
    ''' holds "EOF" or "ERR" when no row is available.
    ''' </summary>
    Private MstRead As New ClassDbIndxMSTRead
    ''' <summary>
    ''' Used by dsp_Grid as an open-then-read sequence: DbIndxMltRadeOpenFnc runs first, then
    ''' DbIndxMltReadFuc is called once per row.
    ''' </summary>
    Private MltRead As New ClassDbIndxMltRade
    ''' <summary>
    ''' Executes the SQL text built in File_UP_Proc; a False result is treated as a failed write.
    ''' </summary>
    Private MstIO As New ClassDbIndxMSTKou
    Private MltIO As New ClassDbIndxMltKou
    Private OrgFormat As New ClassFormat
    Private OrgMsgBox As New ClassMsgBox
    Private DspYMDHMS As New ClassDspDateTime
    Private DspGridSet As New ClassOrgGridSet
    ''変数定義
    Private DB_KBN As String
    Private DB_SET As String
    Private INI_FILE As String = "COMMON.INI" ''iniファイル
    Private PG_ID As String = "YK1M01"
    Private PG_NAME As String = "管理項目メンテナンス処理"
    ''' <summary>
    ''' Set by Kan_tbl_read to "1" when the code exists in the table and "0" when it does not.
    ''' Text_kaku_Leave uses it to choose between insert and update and to allow deletion.
    ''' </summary>
    Private Up_Md As String
    ''' <summary>
    ''' Chosen in Text_kaku_Leave and read by File_UP_Proc: 0 none, 1 insert, 2 update, 3 delete. It
    ''' is declared as String, so numbers assigned to it and compared with it go through implicit
    ''' conversion.
    ''' </summary>
    Private up_mode As String
    Private Wareki_NM As String
    Private Wareki_Sta_yy As Integer
    ''' <summary>
    ''' Built once in Load from Wareki_NM plus a two-digit year offset, then prefixed to the clock
    ''' text on every timer tick.
    ''' </summary>
    Private WK_Dsp_AREA As String  ''漢字表示エリア
    ''' <summary>
    ''' Captured when the form instance is created, so the year offset in Load uses that moment
    ''' rather than each later tick.
    ''' </summary>
    Dim Sys_date As Date = DateTime.Now

    ''' <summary>
    ''' キー制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub YK1M01F_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Focus keys are skipped while the grid is active, so Enter and the arrows stay with the
        ' grid instead of moving focus out of it; Escape below still applies there.
        If Me.ActiveControl.Name = "DataGridViewEX1" Then
        Else
            ''エンターキーでフォーカス移動
            If e.KeyCode = Keys.Enter AndAlso e.Control = False Then
                ' Enter moves to the next control in tab order, or back one with Shift held;
                ' Ctrl+Enter does not move focus.
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If

            ''下矢印キーでフォーカス移動
            If e.KeyCode = Keys.Down AndAlso e.Control = False Then
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If

            ''上矢印キーでフォーカス移動
            If e.KeyCode = Keys.Up AndAlso e.Control = False Then
                ' Up reverses the direction used by Enter and Down: it moves back, and Shift+Up
                ' moves forward.
                Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If
        End If

        ''ESCで終了
        If e.KeyCode = Keys.Escape Then
            ' Escape ends the whole application, not just this form, from any control including
            ' the grid.
            Application.Exit()
        End If

    End Sub

    ''' <summary>
    ''' キー制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub YK1M01F_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ''エンターのビープ音消
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Marking the Enter character handled keeps it from reaching the focused box;
            ' KeyPreview, set in Load, is what routes it through the form first.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub YK1M01F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''キーイベント追加
        Me.KeyPreview = True
        ''共通情報INIファイル読込
        DB_KBN = Iniset.ComminiRard("DB_CAT") ''DB区分
        ' Each required INI value is checked as soon as it is read. Exit Sub is needed after
        ' Application.Exit so the remaining setup and dsp_init do not run without the setting.
        If DB_KBN = "" Then Application.Exit() : Exit Sub
        DB_SET = Iniset.ComminiRard("DB_SET") ''DB参照先
        If DB_SET = "" Then Application.Exit() : Exit Sub
        Wareki_NM = Iniset.ComminiRard("Wareki") '' 漢字名称
        If Wareki_NM = "" Then Application.Exit() : Exit Sub
        ' Val turns a missing or non-numeric entry into 0, which the next line treats the same as
        ' an absent value.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy")) ''和暦元号開始年度
        If Wareki_Sta_yy = 0 Then Application.Exit() : Exit Sub
        ' Offset into the era, held as text, then converted back and padded on the next line: if
        ' Wareki_Sta_yy is 9 less than the current year, this gives 9 and the display becomes the
        ' era name followed by "09".
        WK_Dsp_AREA = (Sys_date.Year - Wareki_Sta_yy)
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")
        ' dsp_init clears the boxes, lays out the grid and fills it, so the grid already has rows
        ' before the user first presses F9.
        dsp_init(0)
        Me.Text = PG_ID & "[" & PG_NAME & "] "
    End Sub

    ''' <summary>
    ''' タイマーイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ''ステータスバー表示
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc(), 5, 100) & "     "
    End Sub


    ''' <summary>
    ''' 項目コード エンター処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_KouCd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KouCd.Enter
        ''数値項目エンター
        With clsNum
            ' Re-points the shared numeric helper at this box; MaxLen 4 matches the "0000" padding
            ' used for codes in the grid and in Kan_tbl_read.
            Call .SetText(Text_KouCd)
            .Comma = False
            .MaxLen = 4
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        ' The F9 hint refers to Text_KouCd_KeyDown, which moves focus into the grid.
        Labe_Memo.Text = "[Ｆ９＝管理項目ガイド選択へ]                                                Ｅｓｃ：終了"

    End Sub

    ''' <summary>
    ''' キー制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_KouCd_KeyDown(ByVal sender As System.Object, _
                                   ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KouCd.KeyDown
        ''F９キーでガイド
        If e.KeyCode = Keys.F9 Then
            ' F9 only leaves the box when the grid has rows; with an empty grid, focus stays here.
            If DataGridViewEX1.RowCount > 0 Then
                DataGridViewEX1.Focus()
            End If
        End If
    End Sub


    ''' <summary>
    ''' 項目コード リーブ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_KouCd_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KouCd.Leave
        ' A blank code skips the lookup, so Up_Md and the other boxes keep whatever the previous
        ' lookup left.
        If Text_KouCd.Text = "" Then Exit Sub
        ''管理項目マスタ情報の読込み
        Call Kan_tbl_read()
    End Sub

    ''' <summary>
    ''' 項目名称項目　エンター処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_KouNm_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KouNm.Enter
        '英数カナ項目エンター
        With clsNomal
            ' 10 characters, the same length this box's Leave handler passes to StrHanZenFunc.
            Call .SetText(Text_KouNm)
            .MaxLen = 10
        End With
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
    End Sub


    ''' <summary>
    ''' 項目名称項目　リーブ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_KouNm_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KouNm.Leave
        ''全角項目
        Text_KouNm.Text = OrgFormat.StrHanZenFunc(Text_KouNm.Text, 10)
    End Sub

    ''' <summary>
    ''' 科目コード数字項目　エンター処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_KamCd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KamCd.Enter
        '数値項目エンター
        With clsNum
            ' Six digits, matching the "000000" padding applied when a stored 勘定科目コード is shown.
            Call .SetText(Text_KamCd)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
    End Sub


    ''' <summary>
    ''' 科目コード　リーブ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_KamCd_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KamCd.Leave
        ' An empty account code becomes six zeros. Text_kaku_Leave does not check this box, and
        ' Val stores the zeros as 0.
        If Me.Text_KamCd.Text = "" Then
            Me.Text_KamCd.Text = "000000"
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' 科目名称項目　エンター処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_KamNm_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KamNm.Enter
        '英数カナ項目エンター
        With clsNomal
            Call .SetText(Text_KamNm)
            .MaxLen = 10
        End With
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' 科目名称項目　リーブ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_KamNm_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KamNm.Leave

        ''全角項目
        Text_KamNm.Text = OrgFormat.StrHanZenFunc(Text_KamNm.Text, 10)
    End Sub

    ''' <summary>
    ''' 集計区分　エンター処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_SumKbn_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_SumKbn.Enter
        '数値項目エンター
        With clsNum
            ' MaxLen 1 allows any single digit, so 5 to 9 can be typed and are then rejected on
            ' Leave.
            Call .SetText(Text_SumKbn)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        ' The hint lists the same five values that Text_SumKbn_Leave, dsp_Grid and Kan_tbl_read
        ' translate into names.
        Labe_Memo.Text = "０：集計しない　１：賃貸料　２：礼金等　３：その他等　４：敷金等             Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' 集計区分　リーブ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_SumKbn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_SumKbn.Leave
        ' The label is cleared first, so it stays blank for any value without a name; the final
        ' check uses that to detect an invalid entry.
        Labe_SumNm.Text = ""
        If Text_SumKbn.Text = "" Then Exit Sub
        ' Each comparison converts the text to a number; for example, "3" sets その他等.
        If Text_SumKbn.Text = 0 Then
            Labe_SumNm.Text = "集計しない"
        End If
        If Text_SumKbn.Text = 1 Then
            Labe_SumNm.Text = "賃貸料"
        End If
        If Text_SumKbn.Text = 2 Then
            Labe_SumNm.Text = "礼金等"
        End If
        If Text_SumKbn.Text = 3 Then
            Labe_SumNm.Text = "その他等"
        End If
        If Text_SumKbn.Text = 4 Then
            Labe_SumNm.Text = "敷金等"
        End If
        ' Values 5 to 9 leave the label empty, and focus is put back on the box. A blank entry
        ' returned earlier and is caught by the required check in Text_kaku_Leave instead.
        If Labe_SumNm.Text = "" Then
            Text_SumKbn.Focus()
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' 入金表示位置　エンター処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_NyuIti_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_NyuIti.Enter
        '数値項目エンター
        With clsNum
            Call .SetText(Text_NyuIti)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            ' Two digits; Leave then limits the value to at most 10.
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' 入金表示位置　リーブ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_NyuIti_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_NyuIti.Leave
        ' A blank position becomes "00", so once the box has been visited it passes the required
        ' check in Text_kaku_Leave.
        If Text_NyuIti.Text = "" Then
            Text_NyuIti.Text = "00"
        End If
        ' Compared numerically after conversion: "11" pulls focus back, while "10" and "00" are
        ' accepted.
        If Text_NyuIti.Text > 10 Then
            Text_NyuIti.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' 精算表示位置　エンター処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_SeiIti_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_SeiIti.Enter
        '数値項目エンター
        With clsNum
            Call .SetText(Text_SeiIti)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' 精算表示位置　リーブ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_SeiIti_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_SeiIti.Leave
        ' Same defaulting and limit as the 入金 position: a blank becomes "00" and values over 10
        ' return focus here.
        If Text_SeiIti.Text = "" Then
            Text_SeiIti.Text = "00"
        End If
        If Text_SeiIti.Text > 10 Then
            Text_SeiIti.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' 金額分割優先順位項目　エンター処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_KinBun_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KinBun.Enter
        '数値項目エンター
        With clsNum
            Call .SetText(Text_KinBun)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With

        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

    End Sub

    ''' <summary>
    ''' 金額分割優先順位項目　　リーブ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_KinBun_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KinBun.Leave
        ' A blank becomes "0"; no range check follows, so any single digit 0 to 9 is kept.
        If Text_KinBun.Text = "" Then
            Text_KinBun.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' グリッドクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>

    Private Sub DataGridViewEX1_CellClick(ByVal sender As System.Object, _
                                          ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick
        ' A click on the column header row has index -1 and is ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        ''選択行の管理項目コードを取得
        Dim index As Long
        index = e.RowIndex
        ' Column 0 holds the code already padded to "0000". Kan_tbl_read reads it back through
        ' Val, reloads the record, and sets Up_Md to "1" when the row still exists.
        Text_KouCd.Text = Me.DataGridViewEX1.Rows(index).Cells(0).Value
        ''管理項目マスタ情報の読込み
        Call Kan_tbl_read()
        ''項目名称へ
        Text_KouNm.Focus()
    End Sub

    ''' <summary>
    ''' グリッドエンター
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>

    Private Sub DataGridViewEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX1.Enter

        ' Shown whenever the grid gains focus, including when F9 moves focus here from the code
        ' box.
        Labe_Memo.Text = "行を選択して下さい。　　　Ｆ９：行選択                                      Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' キー制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridViewEX1_KeyDown(ByVal sender As System.Object, _
                                   ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX1.KeyDown
        ''F９キーで行選択
        If e.KeyCode = Keys.F9 Then
            Dim Ind_cell As Long  '' 選択行ｲﾝﾃﾞｯｸｽ変数
            Dim index As Long
            ' The row comes from the current cell, so moving with the arrow keys and pressing F9
            ' loads the same record that clicking that row would.
            Ind_cell = DataGridViewEX1.CurrentCell.RowIndex
            index = Ind_cell
            Text_KouCd.Text = Me.DataGridViewEX1.Rows(index).Cells(0).Value
            ''管理項目マスタ情報の読込み
            Call Kan_tbl_read()
            ''項目名称へ
            Text_KouNm.Focus()
        End If
    End Sub


    ''' <summary>
    ''' 確定項目　エンター処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_kaku_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        '数値項目エンター
        With clsNum
            Call .SetText(Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：出力                                                        Ｅｓｃ：終了"
        ' The box is cleared on every entry, so a 1 or 9 typed earlier does not carry over when
        ' focus returns here.
        Text_kaku.Text = ""
    End Sub

    ''' <summary>
    ''' 確定項目　リーブ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_kaku_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.Leave
        ' up_mode is reset on every leave so an earlier choice cannot reach File_UP_Proc; an empty
        ' box then exits without any action.
        up_mode = 0
        If Text_kaku.Text = "" Then Exit Sub
        ' Required boxes are checked in screen order, and focus goes to the first empty one; the
        ' account code and account name boxes are not checked.
        If Text_KouCd.Text = "" Then Text_KouCd.Focus() : Exit Sub
        If Text_KouNm.Text = "" Then Text_KouNm.Focus() : Exit Sub
        If Text_SumKbn.Text = "" Then Text_SumKbn.Focus() : Exit Sub
        If Text_NyuIti.Text = "" Then Text_NyuIti.Focus() : Exit Sub
        If Text_SeiIti.Text = "" Then Text_SeiIti.Focus() : Exit Sub
        If Text_KinBun.Text = "" Then Text_KinBun.Focus() : Exit Sub

        ' 1 saves: an update when Kan_tbl_read found the code (Up_Md "1"), otherwise an insert.
        ' Example: code 0005 found, then 1 typed, gives up_mode 2.
        If Text_kaku.Text = 1 Then
            If Up_Md = 1 Then
                up_mode = 2
            Else
                up_mode = 1
            End If

        End If
        ' 9 deletes, and only for a code that was found; 9 on a new code leaves up_mode at 0.
        If Text_kaku.Text = 9 AndAlso Up_Md = 1 Then
            up_mode = 3
        End If
        ' Any other digit, or 9 without an existing record, puts focus back here.
        If up_mode = 0 Then Text_kaku.Focus() : Exit Sub

        ' On a failed write, focus returns to the code box with the entered values kept. Only
        ' success clears the form and reloads the grid through dsp_init.
        If File_UP_Proc() = False Then Text_KouCd.Focus() : Exit Sub
        ''初期化処理
        dsp_init()
    End Sub


    ''' <summary>
    ''' 画面初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)

        ' Clears every edit box and the category label. Up_Md is left as it was until the next
        ' Kan_tbl_read.
        Text_kaku.Text = ""
        Text_KamCd.Text = ""
        Text_KouCd.Text = ""
        Text_KinBun.Text = ""
        Text_NyuIti.Text = ""
        Text_SeiIti.Text = ""
        Text_SumKbn.Text = ""
        Text_KamNm.Text = ""
        Text_KouNm.Text = ""
        Labe_SumNm.Text = ""
        '' グリッド見出し設定 ClassOrgGridSetのメソッドを呼び出し

        Try
            ''項目CD
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 0, "項目CD", Label16.Size.Height, Label16.Size.Width, "TEXT", "", "000")
            ''項目名称
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 1, "項目名称", Label12.Size.Height, Label12.Size.Width, "TEXT", "", "000")
            ''科目ＣＤ
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 2, "科目CD", Label14.Size.Height, Label14.Size.Width, "TEXT", "", "000")
            ''科目名称
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 3, "科目名称", Label13.Size.Height, Label13.Size.Width, "TEXT", "", "000")
            ''集計区分
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 4, "集計区分", Label18.Size.Height, Label18.Size.Width, "TEXT", "", "000")
            ''入金表示位置
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 5, "入金表示位置", Label19.Size.Height, Label19.Size.Width, "TEXT", "", "000")
            ''精算表示位置
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 6, "精算表示位置", Label20.Size.Height, Label20.Size.Width, "TEXT", "", "000")
            ''金額分割優先表示
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 7, "金額分割優先表示", Label21.Size.Height, Label21.Size.Width, "TEXT", "", "000")

            ''ヘッダー名称を左寄せ
            DataGridViewEX1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' Columns 0 to 7 here must stay in step with the Item indexes in dsp_Grid and the
            ' Cells(0) read in the click and F9 handlers.
            DataGridViewEX1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ''ヘッダー色の設定 ClassOrgGridSetのメソッドを呼び出し
            Call DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

            ''ヘッダークリックした時のソートを禁止
            DataGridViewEX1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            ' Sorting is disabled, so rows stay in the ORDER BY 管理項目コード order in which dsp_Grid
            ' loads them.
            DataGridViewEX1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
            ''ユーザーが行を削除することを禁止する
            DataGridViewEX1.AllowUserToDeleteRows = False

            ' グリッドの内容の設定
            ''項目CD
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 0, 0, 0, 25)
            ''項目名称
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 1, 0, 2, 25)
            ''科目ＣＤ
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 2, 0, 0, 25)
            ''科目名称
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 3, 0, 2, 25)
            ''集計区分
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 4, 0, 2, 25)
            ''入金表示位置
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 5, 0, 1, 25)
            ''精算表示位置
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 6, 0, 1, 25)
            ''金額分割優先表示
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 7, 0, 1, 25)

            DataGridViewEX1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            DataGridViewEX1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

        Catch ex As Exception
            ' Any exception during grid setup returns here. This also skips dsp_Grid, so the grid
            ' is not refilled on that call.
            Return
        End Try

        ' Runs only after the layout above succeeded. After a save, this is what makes the
        ' inserted, changed or deleted row show in the grid.
        Call dsp_Grid()

    End Sub

    ''' <summary>
    ''' グリッドの情報をセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub dsp_Grid()


        Dim indx As Integer
        Dim rcnt As Integer = 0
        Dim RtnAry() As String '管理項目マスタ
        Dim SqlSTR As String '管理項目マスタ

        ' All rows ordered by code, which is also the display order because column sorting is
        ' disabled.
        SqlSTR = "SELECT * FROM 管理項目情報 ORDER BY 管理項目コード"
        RtnAry = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SqlSTR, "管理項目情報")

        ' The status index is taken from the array returned by the open call. Each later row array
        ' is tested at this same index, so rows are expected to have that length.
        indx = RtnAry.Length - 1
        ' Setting RowCount to 0 empties the grid before reloading, so a refresh after a save does
        ' not duplicate rows.
        DataGridViewEX1.RowCount = rcnt
        ' The opening array is used only for its status and length; its contents are never written
        ' to the grid. The loop does not start if opening returned EOF or ERR.
        While (RtnAry(indx) <> "EOF" And RtnAry(indx) <> "ERR")
            ' Each call returns the next row. Indexes 0 to 7 are read in the same order as the
            ' columns named in the INSERT in File_UP_Proc.
            RtnAry = MltRead.DbIndxMltReadFuc(DB_KBN)
            ' An EOF or ERR marker ends the loop before a row is added.
            If (RtnAry(indx) = "EOF" Or RtnAry(indx) = "ERR") Then
                Exit While
            End If
            ' The row count grows by one, and the Item writes below fill index rcnt - 1. Codes are
            ' padded, so a stored 5 shows as "0005" and account 1234 as "001234"; positions get
            ' two digits.
            rcnt = rcnt + 1
            DataGridViewEX1.RowCount = rcnt

            ''項目ＣＤ
            DataGridViewEX1.Item(0, rcnt - 1).Value = Format(CInt(RtnAry(0)), "0000")
            ''項目名称
            DataGridViewEX1.Item(1, rcnt - 1).Value = RtnAry(1)
            ''科目ＣＤ
            DataGridViewEX1.Item(2, rcnt - 1).Value = Format(CInt(RtnAry(2)), "000000")
            ''科目名称
            DataGridViewEX1.Item(3, rcnt - 1).Value = RtnAry(3)
            ''集計区分
            DataGridViewEX1.Item(4, rcnt - 1).Value = RtnAry(4)
            ' The category cell keeps the raw digit and appends its name, so "2" becomes "2：礼金等".
            ' A value outside 0 to 4 is shown as the digit alone.
            If RtnAry(4) = 0 Then
                DataGridViewEX1.Item(4, rcnt - 1).Value = DataGridViewEX1.Item(4, rcnt - 1).Value + "：集計しない"
            End If
            If RtnAry(4) = 1 Then
                DataGridViewEX1.Item(4, rcnt - 1).Value = DataGridViewEX1.Item(4, rcnt - 1).Value + "：賃貸料"
            End If
            If RtnAry(4) = 2 Then
                DataGridViewEX1.Item(4, rcnt - 1).Value = DataGridViewEX1.Item(4, rcnt - 1).Value + "：礼金等"
            End If
            If RtnAry(4) = 3 Then
                DataGridViewEX1.Item(4, rcnt - 1).Value = DataGridViewEX1.Item(4, rcnt - 1).Value + "：その他等"
            End If
            If RtnAry(4) = 4 Then
                DataGridViewEX1.Item(4, rcnt - 1).Value = DataGridViewEX1.Item(4, rcnt - 1).Value + "：敷金等"
            End If
            ''入金表示位置
            DataGridViewEX1.Item(5, rcnt - 1).Value = Format(CInt(RtnAry(5)), "00")
            ''精算表示位置
            DataGridViewEX1.Item(6, rcnt - 1).Value = Format(CInt(RtnAry(6)), "00")
            ''金額分割優先表示
            DataGridViewEX1.Item(7, rcnt - 1).Value = RtnAry(7)

        End While

    End Sub

    ''' <summary>
    ''' 管理項目テーブル読込み処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Kan_tbl_read()
        Dim indx As Integer
        Dim RtnAry() As String '管理項目マスタ
        Dim SqlSTR As String

        ' Val turns the displayed text into a number, so "0012" queries code 12 and a non-numeric
        ' entry queries 0.
        SqlSTR = "SELECT * FROM 管理項目情報 WHERE 管理項目コード = " & Val(Text_KouCd.Text)
        SqlSTR = SqlSTR & " ORDER BY 管理項目コード"
        RtnAry = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SqlSTR, "管理項目情報", "")
        ' As in dsp_Grid, the last element of the returned array is the status marker.
        indx = RtnAry.Length - 1
        ' テーブル内容が取得できた場合 
        If (RtnAry(indx) <> "EOF" And RtnAry(indx) <> "ERR") Then
            ' Marks the code as existing; Text_kaku_Leave then treats 1 as an update and allows 9
            ' for delete.
            Up_Md = "1"
            ''項目ＣＤ
            Text_KouCd.Text = Format(CInt(RtnAry(0)), "0000")
            ''項目名称
            Text_KouNm.Text = RtnAry(1)
            ''科目ＣＤ
            Text_KamCd.Text = Format(CInt(RtnAry(2)), "000000")
            ''科目名称
            Text_KamNm.Text = RtnAry(3)
            ''集計区分
            Text_SumKbn.Text = RtnAry(4)
            ' Labe_SumNm is only set for 0 to 4, so any other stored value leaves the label as it
            ' was before this lookup.
            If RtnAry(4) = 0 Then
                Labe_SumNm.Text = "集計しない"
            End If
            If RtnAry(4) = 1 Then
                Labe_SumNm.Text = "賃貸料"
            End If
            If RtnAry(4) = 2 Then
                Labe_SumNm.Text = "礼金等"
            End If
            If RtnAry(4) = 3 Then
                Labe_SumNm.Text = "その他等"
            End If
            If RtnAry(4) = 4 Then
                Labe_SumNm.Text = "敷金等"
            End If
            ''入金表示位置
            Text_NyuIti.Text = Format(CInt(RtnAry(5)), "00")
            ''精算表示位置
            Text_SeiIti.Text = Format(CInt(RtnAry(6)), "00")
            ''金額分割優先表示
            Text_KinBun.Text = RtnAry(7)
        Else
            ' Not found and a read error both lead to the new-record state. Every box except the
            ' code is cleared, and a later 1 in Text_kaku inserts.
            Up_Md = "0"
            Text_kaku.Text = ""
            Text_KamCd.Text = ""
            Text_KinBun.Text = ""
            Text_NyuIti.Text = ""
            Text_SeiIti.Text = ""
            Text_SumKbn.Text = ""
            Text_KamNm.Text = ""
            Text_KouNm.Text = ""
            Labe_SumNm.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function File_UP_Proc()

        Dim siDateTime As Date
        Dim SQLSTR As String = "" ''SQL文
        Dim UpTime As String
        Dim UpDate As String

        ' One timestamp is taken, so the date and time strings come from the same instant.
        siDateTime = DateTime.Now

        UpDate = Format(siDateTime.Year, "0000") & _
                 Format(siDateTime.Month, "00") & _
                 Format(siDateTime.Day, "00")

        ' Six digits of hour, minute and second; for example, 9:05:07 gives "090507". The date
        ' above is eight digits of year, month and day.
        UpTime = Format(siDateTime.Hour, "00") & _
                 Format(siDateTime.Minute, "00") & _
                 Format(siDateTime.Second, "00")

        ' Only one of the three blocks can run, for up_mode 1, 2 or 3. For any other value none
        ' runs and the function still returns True.
        If up_mode = 1 Then
            SQLSTR = ""
            SQLSTR = "INSERT INTO 管理項目情報( "
            SQLSTR = SQLSTR & "管理項目コード,"
            SQLSTR = SQLSTR & "管理項目名,"
            SQLSTR = SQLSTR & "勘定科目コード,"
            SQLSTR = SQLSTR & "勘定科目名,"
            SQLSTR = SQLSTR & "集計区分,"
            SQLSTR = SQLSTR & "入金処理表示位置,"
            SQLSTR = SQLSTR & "解約精算表示位置,"
            SQLSTR = SQLSTR & "金額分割優先順位,"
            SQLSTR = SQLSTR & "ＵＰＤ日付,"
            SQLSTR = SQLSTR & "ＵＰＤ時間) "
            SQLSTR = SQLSTR & "VALUES("

            ' Numeric columns go through Val, so an empty box is stored as 0 and a padded "0012"
            ' as 12.
            SQLSTR = SQLSTR & Val(Text_KouCd.Text) & ","
            ' Names are embedded as quoted SQL text with each apostrophe doubled, so a name like
            ' ab'c is written as 'ab''c'.
            SQLSTR = SQLSTR & "'" & Replace(Text_KouNm.Text, "'", "''") & "',"
            SQLSTR = SQLSTR & Val(Text_KamCd.Text) & ","
            SQLSTR = SQLSTR & "'" & Replace(Text_KamNm.Text, "'", "''") & "',"
            SQLSTR = SQLSTR & Val(Text_SumKbn.Text) & ","
            SQLSTR = SQLSTR & Val(Text_NyuIti.Text) & ","
            SQLSTR = SQLSTR & Val(Text_SeiIti.Text) & ","
            SQLSTR = SQLSTR & Val(Text_KinBun.Text) & ","
            SQLSTR = SQLSTR & "'" & UpDate & "',"
            SQLSTR = SQLSTR & "'" & UpTime & "')"

            ' A False result shows the SYS999 message and jumps to exitFunction, so the caller
            ' receives False and keeps the entered values.
            If (MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, SQLSTR) = False) Then
                ''失敗
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(管理項目情報)")
                GoTo exitFunction
            End If
        End If

        If up_mode = 2 Then
            SQLSTR = ""
            SQLSTR = SQLSTR & "UPDATE 管理項目情報 SET "
            SQLSTR = SQLSTR & " 管理項目名 = '" & Replace(Text_KouNm.Text, "'", "''") & "', "
            SQLSTR = SQLSTR & " 勘定科目コード = " & Val(Text_KamCd.Text) & ", "
            SQLSTR = SQLSTR & " 勘定科目名 = '" & Replace(Text_KamNm.Text, "'", "''") & "', "
            SQLSTR = SQLSTR & " 集計区分 = " & Val(Text_SumKbn.Text) & ", "
            SQLSTR = SQLSTR & " 入金処理表示位置 = " & Val(Text_NyuIti.Text) & ", "
            SQLSTR = SQLSTR & " 解約精算表示位置 = " & Val(Text_SeiIti.Text) & ", "
            SQLSTR = SQLSTR & " 金額分割優先順位 = " & Val(Text_KinBun.Text) & ", "
            SQLSTR = SQLSTR & " ＵＰＤ日付 = '" & UpDate & "', "
            SQLSTR = SQLSTR & " ＵＰＤ時間 = '" & UpTime & "' "
            SQLSTR = SQLSTR & " WHERE "
            ' The code appears only in the WHERE clause, so the update never changes it.
            SQLSTR = SQLSTR & " 管理項目コード = " & Val(Text_KouCd.Text)

            If (MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, SQLSTR) = False) Then
                ''失敗
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(管理項目情報)")
                GoTo exitFunction
            End If
        End If

        If up_mode = 3 Then
            SQLSTR = ""
            ' Removes the row for the code on screen; Text_kaku_Leave only sets this mode when
            ' Up_Md is "1".
            SQLSTR = "DELETE FROM 管理項目情報 WHERE "
            SQLSTR = SQLSTR & "管理項目コード = " & Val(Text_KouCd.Text)

            If (MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, SQLSTR) = False) Then
                ''失敗
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(管理項目情報)")
                GoTo exitFunction
            End If
        End If

        ' Success returns here. The label below is reached only through the GoTo after a failed
        ' write, and the caller compares the result with False.
        Return True
exitFunction:
        Return False
    End Function

End Class
