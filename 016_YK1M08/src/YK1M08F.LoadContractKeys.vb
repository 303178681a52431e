' Runs the key-entry part of a rental contract screen: it loads required settings at startup,
' drives keyboard navigation, and handles the entry fields for contract number, renewal count,
' contractor number, property code, property category, lending category and contract number. Each
' field's Enter handler re-points the shared clsNum object at itself and sets help text in
' Labe_Memo. F9 loads a lookup list into DataGridViewEX1 through GaidoSet and records the list
' type in Grd_Dsp_No. Leave handlers fill defaults or call the table-read routines. The form-level
' KeyDown sets Key_Up_Sw, Key_Dwn_Sw and Key_F9_Sw, which a later Leave handler reads to tell
' arrow or F9 exits from ordinary ones.
Option Strict Off
Option Explicit On

Partial Public Class YK1M08F
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because Load sets KeyPreview, this runs before the focused control's own KeyDown. The three
    ''' flags are therefore fresh when that control's KeyDown and Leave handlers fire for the same
    ''' key press.
    ''' </summary>
    Private Sub YK1M08F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Each key press clears all three flags first, so a flag describes only the current key.
        Key_Up_Sw = "" : Key_Dwn_Sw = "" : Key_F9_Sw = ""
        'ENTER KEYで次へ
        If e.KeyCode = Keys.Enter AndAlso e.Control = False Then
            ' Enter moves forward and Shift+Enter moves back; the arguments keep to tab stops,
            ' include nested controls and wrap around.
            Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
        End If

        ' While the lookup grid has focus, arrows and F9 are left to the grid, and no navigation
        ' flag is set.
        If Me.ActiveControl.Name <> "DataGridViewEX1" Then
            '下矢印・右矢印キーで次へ
            If (e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down) AndAlso e.Control = False Then
                Key_Dwn_Sw = "ON"
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            '上矢印・左矢印キーで前へ
            If (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up) AndAlso e.Control = False Then
                Key_Up_Sw = "ON"
                ' Here the direction is e.Shift itself, so plain Up/Left moves backward and
                ' Shift+Up/Left moves forward.
                Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.F9 Then
                ' F9 only raises the flag here. The field's own F9 handler then moves focus to the
                ' grid, and the resulting Leave sees the flag and skips its lookup.
                Key_F9_Sw = "ON"
            End If
        End If
        ' Escape ends the application from any control, the grid included.
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If
    End Sub

    Private Sub YK1M08F_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Suppresses the Enter character after KeyDown has already moved focus, so the carriage
        ' return is not passed on as input.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub YK1M08F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------------------------
        '   初期処理
        '-------------------------------------------------------------------------------
        'キープレビュープロパティをTrueにする
        Me.KeyPreview = True
        ' Each setting below is required; an empty result (or zero for the numeric one) ends the
        ' application before any handlers are wired.
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        If DB_KBN = "" Then
            Application.Exit()
            Exit Sub
        End If

        DB_SET = Iniset.ComminiRard("DB_SET")
        If DB_SET = "" Then
            Application.Exit()
            Exit Sub
        End If

        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then
            Application.Exit()
            Exit Sub
        End If

        ' Val yields 0 for a blank or non-numeric setting, so a missing value falls into the exit
        ' below.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If
        ' The variable first holds the year difference and is then replaced by the label text; a
        ' difference of 7 becomes Wareki_NM followed by "07".
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")
        dsp_init(0)

        ' Text_Kin02 through Text_kin10 share Text_Kin01's Enter and Leave handlers instead of
        ' each having its own.
        AddHandler Text_Kin02.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin03.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin04.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin05.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin06.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin07.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin08.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin09.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_kin10.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin02.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin03.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin04.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin05.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin06.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin07.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin08.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin09.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_kin10.Leave, AddressOf Text_Kin01_Leave
        Me.Text = PG_ID & "[" & PG_NAME & "] "
    End Sub

    ''' <summary>
    ''' Redraws the status bar on every tick. The first four characters of DspDateTimeFuc's result
    ''' are dropped and WK_Dsp_AREA, built in Load, is put in their place.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '-------------------------------------------------------------------------------
        '   タイマー処理（ステータスバーに時刻を表示)
        '-------------------------------------------------------------------------------
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc(), 5, 100) & "     "
    End Sub

    ''' <summary>
    ''' Sets up clsNum for up to 8 whole digits with no comma or minus sign.
    ''' </summary>
    Private Sub Text_TinKeiNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_TinKeiNo.Enter
        With clsNum
            .SetText(Text_TinKeiNo)
            .Comma = False
            .MaxLen = 8
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' On F9 this loads lookup type 1: contracts joined to contractor and property, limited to
    ''' those whose 契約期間TO is greater than Ohnar_r(11) as a string. On success Grd_Dsp_No tells the
    ''' grid which list it shows; on failure it is cleared and focus stays in this field.
    ''' </summary>
    Private Sub Text_TinKeiNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_TinKeiNo.KeyDown
        Dim Sel_Cmd As String = ""

        If e.KeyCode = Keys.F9 Then                          'F9キーなら
            Call GaidoSet.Gaido_Set(DataGridViewEX1, 1)      'ガイドデータのセット
            Sel_Cmd = "SELECT 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 契約者情報.氏名,"
            Sel_Cmd = Sel_Cmd + " 物件ヘッダー情報.物件名, 賃貸契約ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
            Sel_Cmd = Sel_Cmd + "  賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日"
            Sel_Cmd = Sel_Cmd + " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№)"
            Sel_Cmd = Sel_Cmd + " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件区分 = 物件ヘッダー情報.物件区分) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND "
            Sel_Cmd = Sel_Cmd + " (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"
            Sel_Cmd = Sel_Cmd + " WHERE 賃貸契約ヘッダー情報.契約期間TO > '" & Ohnar_r(11) & "' "
            Sel_Cmd = Sel_Cmd + " ORDER BY 賃貸契約№,更新回数"
            If GaidoSet.Tbl_Sel_Set_1(DataGridViewEX1, DB_KBN, DB_SET, Sel_Cmd) = True Then
                Grd_Dsp_No = 1
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Me.Text_TinKeiNo.Focus()
            End If
        End If
    End Sub

    Private Sub Text_TinKeiNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_TinKeiNo.Leave
        ' An empty contract number becomes eight zeros, the value Text_KaiSu_Enter checks to hide
        ' the F9 hint.
        If Text_TinKeiNo.Text = "" Then Text_TinKeiNo.Text = "00000000"
    End Sub

    ''' <summary>
    ''' Renewal count takes up to 2 digits; dsp_init(2) runs on every entry to this field.
    ''' </summary>
    Private Sub Text_KaiSu_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KaiSu.Enter
        With clsNum
            .SetText(Text_KaiSu)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With

        dsp_init(2)

        ' Only the hint text depends on the contract number; the F9 handler below runs either way.
        If Text_TinKeiNo.Text = "00000000" Then
            Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
        Else
            Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as the contract-number F9, narrowed to the typed contract. Val turns "00001234"
    ''' into 1234, so the SQL gets the number without leading zeros.
    ''' </summary>
    Private Sub Text_KaiSu_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KaiSu.KeyDown
        Dim Sel_Cmd As String = ""

        If e.KeyCode = Keys.F9 Then                          'F9キーなら
            Call GaidoSet.Gaido_Set(DataGridViewEX1, 1)      'ガイドデータのセット
            Sel_Cmd = "SELECT 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 契約者情報.氏名,"
            Sel_Cmd = Sel_Cmd + " 物件ヘッダー情報.物件名, 賃貸契約ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
            Sel_Cmd = Sel_Cmd + " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日"
            Sel_Cmd = Sel_Cmd + " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№)"
            Sel_Cmd = Sel_Cmd + " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND"
            Sel_Cmd = Sel_Cmd + " (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"
            Sel_Cmd = Sel_Cmd + " WHERE 賃貸契約№ = " & Val(Text_TinKeiNo.Text) & " AND "
            Sel_Cmd = Sel_Cmd + " 賃貸契約ヘッダー情報.契約期間TO > '" & Ohnar_r(11) & "' "
            Sel_Cmd = Sel_Cmd + " ORDER BY 賃貸契約№,更新回数"
            If GaidoSet.Tbl_Sel_Set_1(DataGridViewEX1, DB_KBN, DB_SET, Sel_Cmd) = True Then
                Grd_Dsp_No = 1
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Me.Text_KaiSu.Focus()
            End If
        End If
    End Sub

    Private Sub Text_KaiSu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KaiSu.Leave
        ' Four cases: empty with contract 0 gives "00"; empty with a real contract leaves it
        ' blank; filled with a real contract reads the contract header; filled with contract 0
        ' does nothing.
        If Text_KaiSu.Text = "" Then
            If Val(Text_TinKeiNo.Text) = 0 Then Text_KaiSu.Text = "00"
        ElseIf Val(Text_TinKeiNo.Text) <> 0 Then
            Call TinKeyHed_tbl_read()
        End If
    End Sub

    ''' <summary>
    ''' Contractor number takes up to 6 digits and resets the display with dsp_init(1).
    ''' </summary>
    Private Sub Text_KeiYakuShyaNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KeiYakuShyaNo.Enter
        ' Mono still enters this field after the 更新回数 Leave has moved focus on (Windows does not).
        If Me.ActiveControl IsNot Text_KeiYakuShyaNo Then Exit Sub
        With clsNum
            .SetText(Text_KeiYakuShyaNo)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        dsp_init(1)
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' F9 lists every contractor as lookup type 2.
    ''' </summary>
    Private Sub Text_KeiYakuShyaNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KeiYakuShyaNo.KeyDown
        Dim Sel_Cmd As String = ""

        If e.KeyCode = Keys.F9 Then                          'F9キーなら
            Call GaidoSet.Gaido_Set(DataGridViewEX1, 2)      'ガイドデータのセット
            Sel_Cmd = "SELECT * FROM 契約者情報 ORDER BY 契約者№"
            If GaidoSet.Tbl_Sel_Set_2(DataGridViewEX1, DB_KBN, DB_SET, Sel_Cmd) = True Then
                Grd_Dsp_No = 2
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Me.Text_KeiYakuShyaNo.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Skips the lookup when focus left through an arrow key or F9, so only Enter, Tab or a click
    ''' triggers it.
    ''' </summary>
    Private Sub Text_KeiYakuShyaNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KeiYakuShyaNo.Leave
        Dim Sel_Cmd As String = ""

        If Key_Up_Sw = "ON" Then Exit Sub
        If Key_Dwn_Sw = "ON" Then Exit Sub
        If Key_F9_Sw = "ON" Then Exit Sub

        If Text_KeiYakuShyaNo.Text <> "" Then
            ' After the contractor read, the grid is loaded as type 6. The return value is
            ' ignored, Grd_Dsp_No is not changed and focus is not moved.
            Call Keiyaku_tbl_read()
            Call GaidoSet.Gaido_Set(DataGridViewEX1, 6)      'ガイドデータのセット
            ' GROUP BY with FIRST and MAX gives one row per property code, lending category and
            ' contract number. The MAX of the two period columns and of the renewal count are
            ' taken separately, so they need not come from the same row.
            Sel_Cmd = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分),"
            Sel_Cmd = Sel_Cmd & "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM),"
            Sel_Cmd = Sel_Cmd & "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) "
            Sel_Cmd = Sel_Cmd & " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)"
            Sel_Cmd = Sel_Cmd + " WHERE 賃貸契約ヘッダー情報.契約者№ = " & Val(Text_KeiYakuShyaNo.Text)
            Sel_Cmd = Sel_Cmd & " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"

            Call GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, Sel_Cmd)
        End If
    End Sub

    ''' <summary>
    ''' Entering the property code resets every field that depends on it: contract number to eight
    ''' zeros, renewal count to "00", and both categories and the contract number to blank.
    ''' </summary>
    Private Sub Text_BuKenCD_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_BuKenCD.Enter
        With clsNum
            .SetText(Text_BuKenCD)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With

        Labe_bukenNm.Text = ""
        Text_TinKeiNo.Text = "00000000"
        Text_KaiSu.Text = "00"
        Text_BukenKbn.Text = "" : Labe_BukenKbnNm.Text = ""
        Text_KashiKbn.Text = "" : Labe_KasiKbnNm.Text = ""
        Text_KeiYakuNo.Text = ""
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' F9 lists, as type 3, the properties whose 物件削除日 is all zeros, ordered by code and lending
    ''' category.
    ''' </summary>
    Private Sub Text_BuKenCD_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BuKenCD.KeyDown
        Dim Sel_Cmd As String = ""

        If e.KeyCode = Keys.F9 Then                          'F9キーなら
            Call GaidoSet.Gaido_Set(DataGridViewEX1, 3)      'ガイドデータのセット
            Sel_Cmd = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            Sel_Cmd = Sel_Cmd + " ORDER BY 物件コード,貸付区分"
            If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX1, DB_KBN, DB_SET, Sel_Cmd) = True Then
                Grd_Dsp_No = 3
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Me.Text_BuKenCD.Focus()
            End If
        End If
    End Sub

    Private Sub Text_BuKenCD_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_BuKenCD.Leave

    End Sub

    ''' <summary>
    ''' Clears its own value and everything after it, and re-enables the lending category in case an
    ''' earlier choice disabled it.
    ''' </summary>
    Private Sub Text_BukenKbn_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_BukenKbn.Enter
        With clsNum
            .SetText(Text_BukenKbn)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With

        Text_BukenKbn.Text = "" : Labe_BukenKbnNm.Text = ""
        Text_TinKeiNo.Text = "00000000" : Text_KaiSu.Text = "00"
        Text_KashiKbn.Text = "" : Labe_KasiKbnNm.Text = ""
        Text_KeiYakuNo.Text = ""
        Text_KashiKbn.Enabled = True
        Labe_Memo.Text = "１：建物　２：駐車場　３：土地　４：その他                                  Ｅｓｃ：終了"

    End Sub

    ''' <summary>
    ''' Option Strict Off lets the text be compared with the integer cases, so "1" matches Case 1.
    ''' Codes 2 to 4 disable the lending category and force it to "0".
    ''' </summary>
    Private Sub Text_BukenKbn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukenKbn.LostFocus
        If Text_BukenKbn.Text <> "" Then
            Labe_BukenKbnNm.Text = ""
            Select Case Text_BukenKbn.Text
                Case 1
                    Labe_BukenKbnNm.Text = "建物"
                    Text_KashiKbn.Enabled = True
                Case 2
                    Labe_BukenKbnNm.Text = "駐車場"
                    Text_KashiKbn.Enabled = False
                    Labe_KasiKbnNm.Text = ""
                    Text_KashiKbn.Text = "0"
                Case 3
                    Labe_BukenKbnNm.Text = "土地"
                    Text_KashiKbn.Enabled = False
                    Labe_KasiKbnNm.Text = ""
                    Text_KashiKbn.Text = "0"
                Case 4
                    Labe_BukenKbnNm.Text = "その他"
                    Text_KashiKbn.Enabled = False
                    Labe_KasiKbnNm.Text = ""
                    Text_KashiKbn.Text = "0"
            End Select

            ' An unknown code leaves the label empty and pulls focus back. Code 1 waits for the
            ' lending category before reading the property header, and the other codes read it
            ' now.
            If Labe_BukenKbnNm.Text = "" Then
                Me.Text_BukenKbn.Focus()
            ElseIf Text_BukenKbn.Text <> 1 Then
                Call BukenHed_tbl_read()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing here does not wipe the forced "0", because a disabled field cannot receive focus.
    ''' </summary>
    Private Sub Text_KashiKbn_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KashiKbn.Enter
        With clsNum
            .SetText(Text_KashiKbn)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With

        Text_KashiKbn.Text = "" : Labe_KasiKbnNm.Text = ""
        Text_TinKeiNo.Text = "00000000" : Text_KaiSu.Text = "00"
        Text_KeiYakuNo.Text = ""
        Labe_Memo.Text = "１：部屋　２：駐車場                                                       Ｅｓｃ：終了"
    End Sub

    Private Sub Text_KashiKbn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KashiKbn.Leave
        ' Blank and "0" skip validation. 1 or 2 gets its label and reads the property header, and
        ' any other value sends focus back.
        If Text_KashiKbn.Text <> "" And Text_KashiKbn.Text <> "0" Then
            Labe_KasiKbnNm.Text = ""
            Select Case Text_KashiKbn.Text
                Case 1
                    Labe_KasiKbnNm.Text = "部屋"
                Case 2
                    Labe_KasiKbnNm.Text = "駐車場"
            End Select

            If Labe_KasiKbnNm.Text = "" Then
                Me.Text_KashiKbn.Focus()
            Else
                Call BukenHed_tbl_read()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Contract number takes up to 6 digits and is emptied on every entry, so a previous value must
    ''' be typed again.
    ''' </summary>
    Private Sub Text_KeiYakuNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_KeiYakuNo.Enter
        With clsNum
            .SetText(Text_KeiYakuNo)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
        Text_KeiYakuNo.Text = ""
    End Sub

End Class
