' Handles entry of one record on YK1M05F: two zero-padded numeric code boxes, two 30-character
' text lines, a one-digit type code with its label, a two-digit count, a year/month/day date, and
' grid rows keyed by Text_KeiyakuNo. Each Enter handler points the shared helper clsNum or
' clsNomal at the focused box and sets the hint line in Labe_Memo. Each Leave handler fills a
' default, validates the value, and often moves focus itself through Leave_Focus or Focus. When
' KeyUP_SW or KeyLOW_SW is "ON", several Leave handlers skip their work, and F9_SW, F4_SW and
' F12_SW stop the contract-number lookup. Text_KeiyakuNo_Leave leaves a 1-based row position in
' Sv_Idx, which later handlers use to copy defaults from the row above and to write the entered
' values into DataGridViewEX2.
Option Strict Off
Option Explicit On

Partial Public Class YK1M05F

    Inherits System.Windows.Forms.Form

    'クラス定義

#Region " 固有宣言 "

    'キーコントロール用

    'その他

#End Region

    Private Sub Text_YuNo1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_YuNo1.Enter

        ' Every numeric box here shares the single clsNum helper, so each Enter handler re-binds
        ' it with SetText and sets all six options again for the box now being entered. This box
        ' takes three characters with no comma, decimal or minus, and ZeroStart is on.
        With clsNum
            .SetText(Text_YuNo1)
            .Comma = False                                                     'コンマ有無
            .MaxLen = 3                                                        '文字数
            .UseDec = False                                                    '.00 使用
            .ZeroStart = True                                                  '0開始
            .UseSetFocus = True                                                'SetFocus使用有無
            .Mainasu = False                                                   'マイナスサイン有無
        End With

        'メモ表示
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

    End Sub

    Private Sub Text_YuNo1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_YuNo1.Leave

        ' An empty box becomes "000", so the code is stored at full width when nothing was typed;
        ' a typed value is kept exactly as entered.
        If Text_YuNo1.Text = "" Then
            Text_YuNo1.Text = "000"
        End If

    End Sub

    ''' <summary>
    ''' Same helper setup as the three-character box but with a four-character limit; the Leave
    ''' handler pads an empty entry to "0000".
    ''' </summary>
    Private Sub Text_YuNo2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_YuNo2.Enter

        With clsNum
            .SetText(Text_YuNo2)
            .Comma = False                                                     'コンマ有無
            .MaxLen = 4                                                        '文字数
            .UseDec = False                                                    '.00 使用
            .ZeroStart = True                                                  '0開始
            .UseSetFocus = True                                                'SetFocus使用有無
            .Mainasu = False                                                   'マイナスサイン有無
        End With

        'メモ表示
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

    End Sub

    Private Sub Text_YuNo2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_YuNo2.Leave

        If Text_YuNo2.Text = "" Then
            Text_YuNo2.Text = "0000"
        End If

    End Sub

    Private Sub Text_Jyusyo1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Jyusyo1.Enter

        ' clsNomal handles free text; only the target box and the 30-character limit are set, and
        ' the Leave handler passes the same width to StrHanZenFunc.
        With clsNomal
            .SetText(Text_Jyusyo1)
            .MaxLen = 30                                                        '文字数
        End With

        'メモ表示
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

    End Sub

    Private Sub Text_Jyusyo1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Jyusyo1.Leave
        ' The box is overwritten with whatever OrgFormat.StrHanZenFunc returns for its text and
        ' width 30, so the stored value is that function's result, not the raw keystrokes.
        Text_Jyusyo1.Text = OrgFormat.StrHanZenFunc(Text_Jyusyo1.Text, 30)
    End Sub

    Private Sub Text_Jyusyo2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Jyusyo2.Enter

        With clsNomal
            .SetText(Text_Jyusyo2)
            .MaxLen = 30                                                        '文字数
        End With

        'メモ表示
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

    End Sub

    Private Sub Text_Jyusyo2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Jyusyo2.Leave
        ' Same rewrite as the first text line, with the same width of 30.
        Text_Jyusyo2.Text = OrgFormat.StrHanZenFunc(Text_Jyusyo2.Text, 30)
    End Sub

    Private Sub Text_Syurui_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Syurui.Enter

        With clsNum
            ' The type code is a single character, which matches the 0 to 9 branches in
            ' Text_Syurui_Leave.
            .SetText(Text_Syurui)
            .Comma = False                                                      'コンマ有無
            .MaxLen = 1                                                         '文字数
            .UseDec = False                                                     '.00 使用
            .ZeroStart = True                                                   '0開始
            .UseSetFocus = True                                                 'SetFocus使用有無
            .Mainasu = False                                                    'マイナスサイン有無
        End With

        'メモ表示
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了" & vbNewLine
        ' A second memo line lists codes 1 to 9; Text_Syurui_Leave turns these same codes into the
        ' type label.
        Labe_Memo.Text = Labe_Memo.Text & "1:ｱﾊﾟｰﾄ　2:貸ﾏﾝｼｮﾝ　3:駐車場　4:貸農園　5:貸地　6:貸店舗　7:貸事務所　8:貸家　9:貸間"

    End Sub

    Private Sub Text_Syurui_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Syurui.Leave

        ' An empty box is set to 0, which blanks the label. Without this step the CDbl calls below
        ' would be given an empty string.
        If Text_Syurui.Text = "" Then
            Text_Syurui.Text = 0
        End If

        ' Each branch shows a label padded with full-width spaces to six characters, so the label
        ' keeps the same width. For example, typing 3 shows the third entry of the memo list, and
        ' 0 or an empty box shows nothing.
        If CDbl(Text_Syurui.Text) = 0 Then
            Label_Syurui.Text = ""
        ElseIf CDbl(Text_Syurui.Text) = 1 Then
            Label_Syurui.Text = "アパート　　"
        ElseIf CDbl(Text_Syurui.Text) = 2 Then
            Label_Syurui.Text = "貸マンション"
        ElseIf CDbl(Text_Syurui.Text) = 3 Then
            Label_Syurui.Text = "駐車場　　　"
        ElseIf CDbl(Text_Syurui.Text) = 4 Then
            Label_Syurui.Text = "貸農園　　　"
        ElseIf CDbl(Text_Syurui.Text) = 5 Then
            Label_Syurui.Text = "貸地　　　　"
        ElseIf CDbl(Text_Syurui.Text) = 6 Then
            Label_Syurui.Text = "貸店舗　　　"
        ElseIf CDbl(Text_Syurui.Text) = 7 Then
            Label_Syurui.Text = "貸事務所　　"
        ElseIf CDbl(Text_Syurui.Text) = 8 Then
            Label_Syurui.Text = "貸家　　　　"
        ElseIf CDbl(Text_Syurui.Text) = 9 Then
            Label_Syurui.Text = "貸間　　　　"
        Else
            Label_Syurui.Text = ""
            Text_Syurui.Focus()
        End If

    End Sub

    Private Sub Text_KeiyakuNensu_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KeiyakuNensu.Enter

        With clsNum
            ' Two characters with leading zeros allowed; an empty box is defaulted to "01" on
            ' leave.
            .SetText(Text_KeiyakuNensu)
            .Comma = False                                                      'コンマ有無
            .MaxLen = 2                                                         '文字数
            .UseDec = False                                                     '.00 使用
            .ZeroStart = True                                                   '0開始
            .UseSetFocus = True                                                 'SetFocus使用有無
            .Mainasu = False                                                    'マイナスサイン有無
        End With
        'メモ表示
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

    End Sub

    Private Sub Text_KeiyakuNensu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KeiyakuNensu.Leave

        If KeyUP_SW = "ON" Then Exit Sub

        ' An empty count defaults to "01". When KeyUP_SW is "ON" the handler has already returned,
        ' so the box can stay empty.
        If Text_KeiyakuNensu.Text = "" Then
            Text_KeiyakuNensu.Text = "01"
        End If

    End Sub

    Private Sub Text_DelYY_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_DelYY.Enter

        ' The year, month and day boxes each take two characters. Text_DelDD_Leave later adds
        ' Wareki_Sta_yy to this two-character year before checking the date.
        With clsNum
            .SetText(Text_DelYY)
            .Comma = False                                                      'コンマ有無
            .MaxLen = 2                                                         '文字数
            .UseDec = False                                                     '.00 使用
            .ZeroStart = True                                                   '0開始
            .UseSetFocus = True                                                 'SetFocus使用有無
            .Mainasu = False                                                    'マイナスサイン有無
        End With
        'メモ表示
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

    End Sub

    Private Sub Text_DelYY_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_DelYY.Leave

        If KeyUP_SW = "ON" Then Exit Sub

        If Text_DelYY.Text = "" Then
            Text_DelYY.Text = "00"
        End If

        '年無の時は月と日を０にする処理
        If Text_DelYY.Text = "00" Then
            Text_DelMM.Text = "00"
            Text_DelDD.Text = "00"
            Text_DelMM.Enabled = False                        'Textboxを使用不能にする
            Text_DelDD.Enabled = False                        'Textboxを使用不能にする
            Leave_Focus(Text_KeiyakuNo)           '契約Ｎｏにフォーカスを移動
            Exit Sub                               'ここで強制的にsubルーチン終了
        Else
            Text_DelMM.Enabled = True                        'Textboxを使用可能にする
            Text_DelDD.Enabled = True                        'Textboxを使用可能にする
            Leave_Focus(Text_DelMM)               '月取消に強制フォーカス移動
        End If

    End Sub

    Private Sub Text_DelMM_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_DelMM.Enter

        With clsNum
            .SetText(Text_DelMM)
            .Comma = False                                                      'コンマ有無
            .MaxLen = 2                                                         '文字数
            .UseDec = False                                                     '.00 使用
            .ZeroStart = True                                                   '0開始
            .UseSetFocus = True                                                 'SetFocus使用有無
            .Mainasu = False                                                    'マイナスサイン有無
        End With
        'メモ表示
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

    End Sub

    Private Sub Text_DelMM_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_DelMM.Leave

        ' With KeyUP_SW "ON", focus goes back to the year box and no month check runs.
        If KeyUP_SW = "ON" Then
            Text_DelYY.Focus()
            Exit Sub
        End If

        '年無の時は無条件で０にする
        If CDbl(Text_DelYY.Text) = 0 Then
            Text_DelMM.Text = "00"
            Text_DelDD.Text = "00"
            Exit Sub
        End If

        ' An empty month becomes "00", which fails the range check below. So with a nonzero year,
        ' an empty month ends up cleared and keeps focus.
        If Text_DelMM.Text = "" Then
            Text_DelMM.Text = "00"
        End If

        If Text_DelMM.Text <> "" Then
            ' The month is compared as a number, from 1 to 12.
            If Val(Text_DelMM.Text) < 1 Or Val(Text_DelMM.Text) > 12 Then
                ' Out-of-range months such as "13" or "00" are cleared, and focus is held on the
                ' month box through Leave_Focus.
                Text_DelMM.Text = ""
                Leave_Focus(Text_DelMM)
                Exit Sub
            End If
        End If

    End Sub

    Private Sub Text_DelDD_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_DelDD.Enter

        With clsNum
            .SetText(Text_DelDD)
            .Comma = False                                                      'コンマ有無
            .MaxLen = 2                                                         '文字数
            .UseDec = False                                                     '.00 使用
            .ZeroStart = True                                                   '0開始
            .UseSetFocus = True                                                 'SetFocus使用有無
            .Mainasu = False                                                    'マイナスサイン有無
        End With

        'メモ表示
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

    End Sub

    Private Sub Text_DelDD_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_DelDD.Leave

        ' If either key flag is "ON", the date check and the jump to Text_kaku are both skipped.
        If KeyUP_SW = "ON" Then Exit Sub
        If KeyLOW_SW = "ON" Then Exit Sub

        Dim parabrk As String                      '編集用年

        If Text_DelYY.Text = "" Then
            Exit Sub
        End If

        ' A zero year leaves the day untouched here; the year and month handlers already reset it
        ' to "00".
        If CDbl(Text_DelYY.Text) = 0 Then
            Exit Sub
        End If

        ' An empty day becomes "00" and goes to the date check like any other value.
        If Text_DelDD.Text = "" Then
            Text_DelDD.Text = "00"
        End If

        If Text_DelDD.Text <> "" Then
            If Text_DelYY.Text = "" Then
                Text_DelYY.Focus()
                Exit Sub
            End If
            If Text_DelMM.Text = "" Then
                Text_DelMM.Focus()
                Exit Sub
            End If
            ' The two-character year becomes a full year by adding Wareki_Sta_yy; for example,
            ' "05" becomes 5 + Wareki_Sta_yy. Month and day are passed to DspYMDHMS.yymmddChkFuc
            ' as typed, with the "Y" option.
            parabrk = CStr(CInt(Text_DelYY.Text) + Wareki_Sta_yy) '年
            ' A False result clears the day and holds focus on it. A True result falls through to
            ' the jump to Text_kaku.
            If CBool(DspYMDHMS.yymmddChkFuc(parabrk, Text_DelMM.Text, Text_DelDD.Text, "Y")) = False Then
                Text_DelDD.Text = ""
                Leave_Focus(Text_DelDD)
                Exit Sub
            End If
        End If

        '項目に移動
        Leave_Focus(Text_kaku)

    End Sub

    Private Sub Text_KeiyakuNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KeiyakuNo.Enter

        ' Contract numbers take up to six characters, with ZeroStart off, unlike the code boxes
        ' above.
        With clsNum
            .SetText(Text_KeiyakuNo)
            .Comma = False                                                      'コンマ有無
            .MaxLen = 6                                                         '文字数
            .UseDec = False                                                     '.00 使用
            .ZeroStart = False                                                  '0開始
            .UseSetFocus = True                                                 'SetFocus使用有無
            .Mainasu = False                                                    'マイナスサイン有無
        End With
        'メモ表示
        Labe_Memo.Text = "Ｆ９：行選択　　Ｆ４：行削除　　Ｆ１２：確認                               Ｅｓｃ：終了"

    End Sub

    Private Sub Text_KeiyakuNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KeiyakuNo.KeyDown

        ' All three function-key flags are cleared on every key press, so only the key just
        ' handled can make Text_KeiyakuNo_Leave skip its lookup.
        F9_SW = ""
        F4_SW = ""
        F12_SW = ""

        ' F9 shows DataGridViewEX2 in place of DataGridViewEX1. It moves focus into the grid only
        ' when the grid has more than one row; with one row or none, the grid is shown but focus
        ' stays here.
        If e.KeyCode = Windows.Forms.Keys.F9 Then
            Me.DataGridViewEX2.Visible = True
            Me.DataGridViewEX1.Visible = False
            If DataGridViewEX2.RowCount > 1 Then
                F9_SW = "ON"
                DataGridViewEX2.Focus()
                Exit Sub
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.F4 Then
            Me.DataGridViewEX2.Visible = True
            Me.DataGridViewEX1.Visible = False
            If DataGridViewEX2.RowCount >= 1 Then
                If Text_KeiyakuNo.Text <> "" Then
                    F4_SW = "ON"
                    Call Delete_Gyo_Proc()
                    Exit Sub
                End If
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.F12 Then  '確認
            ' F12 needs at least one grid row. F12_SW is set before Text_kaku.Focus, so the Leave
            ' event raised by that focus change skips the lookup. With no rows, the SYS999 message
            ' is shown and focus stays.
            If DataGridViewEX2.RowCount > 0 Then
                F12_SW = "ON"

                Text_KeiyakuNo.Text = ""            '契約Ｎｏ
                Text_Kasituke.Text = ""              '貸付先名(面積用)
                Text_kingaku01.Text = ""            '面積新規[前月繰越集計・その他面積]
                Text_kingaku02.Text = ""            '面積新規[畑・その他面積]
                Text_kingaku03.Text = ""            '面積新規[田・その他面積]
                Text_kingaku04.Text = ""            '面積新規[山・その他面積]
                Text_kingaku05.Text = ""            '面積新規[宅地・その他面積]
                Text_kingaku06.Text = ""            '面積新規[塩田・その他面積]
                Text_kingaku07.Text = ""            '面積新規[その他Ａ]
                Text_kingaku08.Text = ""            '面積新規[その他Ｂ]
                Text_kingaku09.Text = ""           '面積新規[その他Ｃ]
                Text_kingaku10.Text = ""           '面積新規[当月面積計]
                Text_kaku.Focus()
                Exit Sub
            Else
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "明細行が存在しません。")
                Exit Sub
            End If
        End If
    End Sub

    Private Sub Text_KeiyakuNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KeiyakuNo.Leave

        ' KeyDown sets these flags before moving focus, so a focus change caused by F9, F4 or F12
        ' never runs the lookup below.
        If F9_SW = "ON" Then Exit Sub
        If F4_SW = "ON" Then Exit Sub
        If F12_SW = "ON" Then Exit Sub

        If KeyUP_SW = "ON" Then
            Text_DelYY.Focus()
            Exit Sub
        End If

        ' An empty number, or KeyLOW_SW "ON", keeps focus on this box, so no row values can be
        ' entered without a contract number.
        If Text_KeiyakuNo.Text = "" Or KeyLOW_SW = "ON" Then
            Leave_Focus(Text_KeiyakuNo)
            Exit Sub
        End If

        Dim ln As Integer
        Dim ki As Integer

        '条件数（行数）を取得
        ln = DataGridViewEX2.RowCount

        ' ki walks the grid rows 1-based, and Sv_Idx follows it. On a match, Sv_Idx is that row's
        ' position; with no match, it ends at RowCount + 1, the position a new row takes. For
        ' example, three rows and no match leave Sv_Idx = 4, and an empty grid leaves Sv_Idx = 1.
        ki = 1
        Sv_Idx = 1
        Do While ki <= ln

            If DataGridViewEX2.Rows(ki - 1).Cells(0).Value = Text_KeiyakuNo.Text Then
                Text_KeiyakuNo.Text = DataGridViewEX2.Rows(ki - 1).Cells(0).Value     '契約Ｎｏ
                Text_Kasituke.Text = DataGridViewEX2.Rows(ki - 1).Cells(1).Value     '貸付先名
                ' Columns 2 to 11 are copied into Text_kingaku01 to 10 only where the matching
                ' Label_koumoku has text. Boxes for items with an empty caption keep whatever they
                ' already held.
                If Label_koumoku01.Text <> "" Then
                    Text_kingaku01.Text = DataGridViewEX2.Rows(ki - 1).Cells(2).Value    '科目：1-1
                End If
                If Label_koumoku02.Text <> "" Then
                    Text_kingaku02.Text = DataGridViewEX2.Rows(ki - 1).Cells(3).Value    '科目：1-2
                End If
                If Label_koumoku03.Text <> "" Then
                    Text_kingaku03.Text = DataGridViewEX2.Rows(ki - 1).Cells(4).Value    '科目：1-3
                End If
                If Label_koumoku04.Text <> "" Then
                    Text_kingaku04.Text = DataGridViewEX2.Rows(ki - 1).Cells(5).Value    '科目：1-4
                End If
                If Label_koumoku05.Text <> "" Then
                    Text_kingaku05.Text = DataGridViewEX2.Rows(ki - 1).Cells(6).Value    '科目：1-5
                End If
                If Label_koumoku06.Text <> "" Then
                    Text_kingaku06.Text = DataGridViewEX2.Rows(ki - 1).Cells(7).Value    '科目：1-6
                End If
                If Label_koumoku07.Text <> "" Then
                    Text_kingaku07.Text = DataGridViewEX2.Rows(ki - 1).Cells(8).Value     '科目：1-7
                End If
                If Label_koumoku08.Text <> "" Then
                    Text_kingaku08.Text = DataGridViewEX2.Rows(ki - 1).Cells(9).Value     '科目：1-8
                End If
                If Label_koumoku09.Text <> "" Then
                    Text_kingaku09.Text = DataGridViewEX2.Rows(ki - 1).Cells(10).Value     '科目：1-9
                End If
                If Label_koumoku10.Text <> "" Then
                    Text_kingaku10.Text = DataGridViewEX2.Rows(ki - 1).Cells(11).Value    '科目：1-10
                End If
                ' Sv_Idx keeps the matched row, so Text_kingaku01_Leave overwrites that row
                ' instead of adding one.
                Sv_Idx = ki
                Text_Kasituke.Focus()
                Exit Sub
            Else
                ki = ki + 1
                Sv_Idx = ki
            End If
        Loop

        ' With no match, the boxes are cleared for a new row at position Sv_Idx, and focus moves
        ' on to Text_Kasituke.
        Text_Kasituke.Text = ""              '貸付先名(面積用)
        Text_kingaku01.Text = ""            '面積新規[前月繰越集計・その他面積]
        Text_kingaku02.Text = ""            '面積新規[畑・その他面積]
        Text_kingaku03.Text = ""            '面積新規[田・その他面積]
        Text_kingaku04.Text = ""            '面積新規[山・その他面積]
        Text_kingaku05.Text = ""            '面積新規[宅地・その他面積]
        Text_kingaku06.Text = ""            '面積新規[塩田・その他面積]
        Text_kingaku07.Text = ""            '面積新規[その他Ａ]
        Text_kingaku08.Text = ""            '面積新規[その他Ｂ]
        Text_kingaku09.Text = ""           '面積新規[その他Ｃ]
        Text_kingaku10.Text = ""           '面積新規[当月面積計]
        Text_Kasituke.Focus()
        Exit Sub

    End Sub

    Private Sub Text_Kasituke_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Kasituke.Enter

        ' Text_Kasituke is set up as a numeric box with commas and decimals, and it is written
        ' back to the grid with the "#,##0.00" format.
        With clsNum
            .SetText(Text_Kasituke)
            .Comma = True                                                      'コンマ有無
            .MaxLen = 6                                                         '文字数
            .UseDec = True                                                     '.00 使用
            .ZeroStart = False                                                  '0開始
            .UseSetFocus = True                                                 'SetFocus使用有無
            .Mainasu = False                                                    'マイナスサイン有無
        End With

        'メモ表示
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

    End Sub

    Private Sub Text_Kasituke_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Kasituke.Leave
        ' Without a contract number, no default is filled in.
        If Text_KeiyakuNo.Text = "" Then
            Exit Sub
        End If
        If Text_Kasituke.Text = "" Then
            ' An empty box copies column 1 of the row above the current position; Sv_Idx is
            ' 1-based, so Sv_Idx - 2 is that row's zero-based index. For example, Sv_Idx = 3 reads
            ' row index 1. On the first row, or when that cell is empty, the box gets 0.
            If Sv_Idx >= 2 Then
                If DataGridViewEX2.Rows(Sv_Idx - 2).Cells(1).Value <> "" Then
                    Text_Kasituke.Text = Format(CDbl(DataGridViewEX2.Rows(Sv_Idx - 2).Cells(1).Value), "#,##0.00")     '貸付先名
                Else
                    Text_Kasituke.Text = 0
                End If
            Else
                Text_Kasituke.Text = 0
            End If
        End If

    End Sub

    Private Sub Text_kingaku01_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kingaku01.Enter

        ' Item values are whole numbers with commas, up to seven characters.
        With clsNum
            .SetText(Text_kingaku01)
            .Comma = True                                                      'コンマ有無
            .MaxLen = 7                                                         '文字数
            .UseDec = False                                                     '.00 使用
            .ZeroStart = False                                                  '0開始
            .UseSetFocus = True                                                 'SetFocus使用有無
            .Mainasu = False                                                    'マイナスサイン有無
        End With

        'メモ表示
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

    End Sub

    Private Sub Text_kingaku01_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kingaku01.Leave

        If KeyUP_SW = "ON" Then Exit Sub

        ' Uses the same default rule as Text_Kasituke_Leave, reading column 2 of the previous row
        ' and formatting it without decimals.
        If Text_kingaku01.Text = "" Then
            If Sv_Idx >= 2 Then
                If DataGridViewEX2.Rows(Sv_Idx - 2).Cells(2).Value <> "" Then
                    Text_kingaku01.Text = Format(CDbl(DataGridViewEX2.Rows(Sv_Idx - 2).Cells(2).Value), "#,##0")     '科目：1-1
                Else
                    Text_kingaku01.Text = 0
                End If
            Else
                Text_kingaku01.Text = 0
            End If
        End If

        '----------------------------------------------
        '①テキストボックスの内容をセルにセット
        '②処理件数を加算
        '----------------------------------------------
        If Max_Col = 2 Then     '（面積数値上限項目は面積・金額）
            If Text_KeiyakuNo.Text <> "" Then
                ' When the target row does not exist yet, RowCount is raised to Sv_Idx + 1, the
                ' row at index Sv_Idx - 1 is filled, and RowCount is set back to Sv_Idx. For
                ' example, RowCount 2 and Sv_Idx 3 grows the grid to 4, fills index 2, and ends at
                ' 3.
                If DataGridViewEX2.RowCount < Sv_Idx + 1 Then
                    Dim newRowCount As Integer = Sv_Idx + 1
                    DataGridViewEX2.RowCount = newRowCount
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")              '貸付先名(面積用)
                    ' The defaults above ensure that an empty Text_kingaku01 reaches CInt as 0
                    ' rather than as an empty string.
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0") '科目：1-1
                    DataGridViewEX2.RowCount = newRowCount - 1
                Else
                    ' For a matched contract number, the existing row at Sv_Idx - 1 is overwritten
                    ' in place.
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0") '科目：1-1
                End If
                ' Focus returns to Text_KeiyakuNo so the next row can be entered.
                Leave_Focus(Text_KeiyakuNo)      '契約Ｎｏにフォーカスを移動
            End If
            Exit Sub
        End If

    End Sub

    Private Sub Text_kingaku02_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kingaku02.Enter

        ' Configured like Text_kingaku01: a whole number with commas, up to seven characters, with
        ' no decimals or minus sign.
        With clsNum
            .SetText(Text_kingaku02)
            .Comma = True                                                      'コンマ有無
            .MaxLen = 7                                                         '文字数
            .UseDec = False                                                     '.00 使用
            .ZeroStart = False                                                  '0開始
            .UseSetFocus = True                                                 'SetFocus使用有無
            .Mainasu = False                                                    'マイナスサイン有無
        End With

        'メモ表示
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"

    End Sub

End Class
