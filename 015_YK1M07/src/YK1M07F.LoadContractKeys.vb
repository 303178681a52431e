' Handles the keyboard, load-time setup and F9 lookups for a form where a rental contract number
' and renewal count are entered, plus a contractor-number field. Load reads the database and era
' settings from the ini file, exits if any is missing, builds the era prefix shown by the timer,
' and makes Text_Kin02–Text_kin10 share Text_Kin01's Enter and Leave handlers. Each numeric box
' points the shared clsNum at itself on Enter. F9 fills DataGridViewEX1 through GaidoSet and
' records the lookup in Grd_Dsp_No. Leaving the renewal-count box with a nonzero contract number
' loads the contract via TinKeyHed_tbl_read.
Imports System.Data.SqlClient
Imports System.Data.DataSet
Imports GarneNo.UtlDbs
Imports GarneNo.UtlStr
Imports GarneNo.ClassNumTxt
Imports GarneNo.DlgMDI
Imports GarneNo.UtlMes
Imports GaidoDsp
Imports GaidoDsp.GaidoSet
Imports GaidoDsp.GridEvent
Imports OrgUCDataGridViewEX

Partial Public Class YK1M07F
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------------------------
    '   
    '   イベントプロシージャ
    '
    '----------------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------
    '   フォームのKeyDownイベント
    '---------------------------------------------------------------------------------------
    Private Sub YK1M07F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The three switches are cleared on every key, so they only ever describe the most recent
        ' key press.
        Key_Up_Sw = ""
        Key_Dwn_Sw = ""
        Key_F9_Sw = ""

        ' Enter without Ctrl moves to the next tab stop, and Shift+Enter moves to the previous
        ' one.
        If e.KeyCode = Keys.Enter And e.Control = False Then
            Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
        End If

        ' While the grid has focus, arrow keys and F9 are left to the grid, so no switch is set
        ' and focus stays put.
        If Not Me.ActiveControl.Name = "DataGridViewEX1" Then
            If (e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down) And e.Control = False Then
                Key_Dwn_Sw = "ON"
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up) And e.Control = False Then
                Key_Up_Sw = "ON"
                ' Passing e.Shift as the direction means a plain Left or Up moves backward, while
                ' Shift+Left or Shift+Up moves forward.
                Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.F9 Then
                Key_F9_Sw = "ON"
            End If
        End If

        ' Escape ends the whole application from any control, including the grid.
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If

    End Sub

    '---------------------------------------------------------------------------------------
    '   フォームのKeyPressイベント
    '---------------------------------------------------------------------------------------
    Private Sub YK1M07F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' KeyDown has already moved focus on Enter, so the carriage return is marked handled here
        ' and the control never receives it.
        If e.KeyChar = vbCr Then
            e.Handled = True
        End If

    End Sub

    '---------------------------------------------------------------------------------------
    '   フォームのLoadイベント
    '---------------------------------------------------------------------------------------
    Private Sub YK1M07F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' KeyPreview makes the form's KeyDown and KeyPress run before the focused control's
        ' handlers, which the navigation above relies on.
        Me.KeyPreview = True

        '初期処理
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        ' Each required ini value is checked in turn, and the application exits on the first one
        ' that is blank.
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

        ' Val returns 0 for a blank or non-numeric setting, so either case ends the application
        ' here.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If

        ' Example: with a system year of 2025 and Wareki_Sta_yy of 2018, the difference is 7. The
        ' next line formats it as "07" after Wareki_NM.
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")

        dsp_init(0)

        ' The other amount boxes reuse Text_Kin01's handlers, so a change there applies to all ten
        ' boxes.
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

    '---------------------------------------------------------------------------------------
    '   ToolStripStatusLabel1_Tickイベント
    '---------------------------------------------------------------------------------------
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' The first four characters of DspYMDHMS.DspDateTimeFuc() are replaced by the era prefix
        ' built in Load, and up to 100 further characters are kept.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc(), 5, 100) & "     "

    End Sub

    '---------------------------------------------------------------------------------------
    '   テキストボックスEnterイベント
    '---------------------------------------------------------------------------------------
    Private Sub Text_TinKeiNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_TinKeiNo.Enter

        ' clsNum is shared by the boxes, so each Enter must point it at its own box and reset
        ' every option before typing starts.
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

    '---------------------------------------------------------------------------------------
    '   テキストボックスKeyDownイベント
    '---------------------------------------------------------------------------------------
    Private Sub Text_TinKeiNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_TinKeiNo.KeyDown

        Dim WK_SQL As String = ""

        If e.KeyCode = Keys.F9 Then
            GaidoSet.Gaido_Set(DataGridViewEX1, 1)

            ' Lists contracts joined to their contractor and to the property header on property
            ' type, loan type and property code. Only contracts whose 契約期間TO is later than
            ' Ohnar_r(11) are included, sorted by contract number and renewal count.
            WK_SQL = "SELECT 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 契約者情報.氏名,"
            WK_SQL = WK_SQL & " 物件ヘッダー情報.物件名, 賃貸契約ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
            WK_SQL = WK_SQL & "  賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日"
            WK_SQL = WK_SQL & " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№)"
            WK_SQL = WK_SQL & " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件区分 = 物件ヘッダー情報.物件区分) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND "
            WK_SQL = WK_SQL & " (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"
            ' Doubling single quotes keeps Ohnar_r(11) inside the SQL string literal.
            WK_SQL = WK_SQL & " WHERE 賃貸契約ヘッダー情報.契約期間TO > '" & Replace(Ohnar_r(11), "'", "''") & "' "
            WK_SQL = WK_SQL & " ORDER BY 賃貸契約№,更新回数"

            ' Grd_Dsp_No records which lookup filled the grid: "1" for contracts, "2" for
            ' contractors, or "" when the lookup returned False and focus goes back to the text
            ' box.
            If GaidoSet.Tbl_Sel_Set_1(DataGridViewEX1, DB_KBN, DB_SET, WK_SQL) Then
                Grd_Dsp_No = "1"

                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_TinKeiNo.Focus()
            End If
        End If

    End Sub

    '---------------------------------------------------------------------------------------
    '   テキストボックスLeaveイベント
    '---------------------------------------------------------------------------------------
    Private Sub Text_TinKeiNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_TinKeiNo.Leave

        If Text_TinKeiNo.Text = "" Then
            ' A blank entry becomes "00000000". Text_KaiSu_Enter compares against that exact text,
            ' and Val reads it as 0.
            Text_TinKeiNo.Text = "00000000"
        End If

    End Sub

    '---------------------------------------------------------------------------------------
    '   テキストボックスEnterイベント
    '---------------------------------------------------------------------------------------
    Private Sub Text_KaiSu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KaiSu.Enter

        With clsNum
            .SetText(Text_KaiSu)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With

        ' dsp_init runs here with argument 2, before the hint is chosen, each time the
        ' renewal-count box is entered.
        dsp_init(2)
        ' The F9 hint is hidden only when the contract number is exactly "00000000". Any other
        ' text, including "0", still shows it.
        If Text_TinKeiNo.Text = "00000000" Then
            Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
        Else
            Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
        End If

    End Sub

    '---------------------------------------------------------------------------------------
    '   テキストボックスKeyDownイベント
    '---------------------------------------------------------------------------------------
    Private Sub Text_KaiSu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KaiSu.KeyDown

        Dim WK_SQL As String = ""

        If e.KeyCode = Keys.F9 Then
            GaidoSet.Gaido_Set(DataGridViewEX1, 1)

            WK_SQL = "SELECT 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 契約者情報.氏名,"
            WK_SQL = WK_SQL & " 物件ヘッダー情報.物件名, 賃貸契約ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
            WK_SQL = WK_SQL & " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日"
            WK_SQL = WK_SQL & " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№)"
            WK_SQL = WK_SQL & " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件区分 = 物件ヘッダー情報.物件区分) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND"
            WK_SQL = WK_SQL & " (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"
            ' The contract number goes in unquoted as a number, so "00001234" becomes 1234 in the
            ' WHERE clause.
            WK_SQL = WK_SQL & " WHERE 賃貸契約№ = " & Val(Text_TinKeiNo.Text) & " AND "
            WK_SQL = WK_SQL & " 賃貸契約ヘッダー情報.契約期間TO > '" & Replace(Ohnar_r(11), "'", "''") & "' "
            WK_SQL = WK_SQL & " ORDER BY 賃貸契約№,更新回数"

            If GaidoSet.Tbl_Sel_Set_1(DataGridViewEX1, DB_KBN, DB_SET, WK_SQL) Then
                Grd_Dsp_No = "1"

                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_KaiSu.Focus()
            End If
        End If

    End Sub

    '---------------------------------------------------------------------------------------
    '   テキストボックスLeaveイベント
    '---------------------------------------------------------------------------------------
    Private Sub Text_KaiSu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KaiSu.Leave

        ' A blank count with contract number 0 becomes "00" and nothing is read. A blank count
        ' with a nonzero contract number exits without reading.
        If Text_KaiSu.Text = "" Then
            If Val(Text_TinKeiNo.Text) = 0 Then
                Text_KaiSu.Text = "00"
            Else
                Exit Sub
            End If
        End If

        ' Example: contract "00001234" with count "3" calls TinKeyHed_tbl_read, while contract
        ' "00000000" never does.
        If Val(Text_TinKeiNo.Text) <> 0 Then
            TinKeyHed_tbl_read()
        End If
    End Sub

    '---------------------------------------------------------------------------------------
    '   テキストボックスEnterイベント
    '---------------------------------------------------------------------------------------
    Private Sub Text_KeiYakuShyaNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuShyaNo.Enter

        ' Mono still raises this Enter after 更新回数's Leave has loaded a contract and moved focus on.
        If Me.ActiveControl IsNot Text_KeiYakuShyaNo Then Exit Sub
        ' The same clsNum setup as the other boxes, but with a maximum length of 6.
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

    '---------------------------------------------------------------------------------------
    '   テキストボックスKeyDownイベント
    '---------------------------------------------------------------------------------------
    Private Sub Text_KeiYakuShyaNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KeiYakuShyaNo.KeyDown

        Dim WK_SQL As String = ""

        If e.KeyCode = Keys.F9 Then
            GaidoSet.Gaido_Set(DataGridViewEX1, 2)

            ' The contractor lookup is unfiltered, returning every row of 契約者情報 ordered by
            ' contractor number. It uses grid layout 2 and Tbl_Sel_Set_2 instead of the contract
            ' variants.
            WK_SQL = "SELECT * FROM 契約者情報 ORDER BY 契約者№"

            If GaidoSet.Tbl_Sel_Set_2(DataGridViewEX1, DB_KBN, DB_SET, WK_SQL) Then
                Grd_Dsp_No = "2"

                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_KeiYakuShyaNo.Focus()
            End If
        End If

    End Sub
End Class
