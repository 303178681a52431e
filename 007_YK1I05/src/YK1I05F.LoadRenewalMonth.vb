' Handles keys, startup and the first input fields of the YK1I05F form. Load reads database and
' era settings from the ini file, builds the era label that the timer shows in the status bar, and
' gives amount fields 02 to 10 the Enter and Leave handlers of Text_Kin01. The form-level key
' handlers reset and set Key_Up_Sw, Key_Dwn_Sw and Key_F5_Sw on each key, and the month field's
' Leave handler reads Key_Up_Sw. Leaving the month field turns the entered year and month into the
' previous calendar month and fills the grid with contracts whose 契約期間TO falls in it. One match is
' loaded at once; several are left in the grid. Each Enter handler reconfigures the shared clsNum
' helper for its own field.
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports GarneNo.ClassNumTxt
Imports OrgMsgBox.MsgClass
Imports Module1
Imports GaidoDsp.GaidoSet
Imports Iniset.Cls_Ini

Partial Public Class YK1I05F
    Inherits System.Windows.Forms.Form

    Private Sub YK1I05F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The switches are cleared on every key, so they only describe the most recent key when a
        ' Leave handler runs.
        Key_Up_Sw = ""
        Key_Dwn_Sw = ""
        Key_F5_Sw = ""

        ' Enter without Ctrl moves focus forward, or backward with Shift.
        If e.KeyCode = Keys.Enter And e.Control <> True Then
            Call Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
        End If
        ' While the grid has focus, arrow keys are left to the grid for row movement.
        If Me.ActiveControl.Name = "DataGridViewEX1" Then
        Else
            If (e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down) And e.Control <> True Then
                Key_Dwn_Sw = "ON"
                Call Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up) And e.Control <> True Then
                Key_Up_Sw = "ON"
                ' Forward is e.Shift here, so a plain Left or Up moves focus backward and Shift
                ' reverses it.
                Call Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If
        End If
        If e.KeyCode = Keys.F5 Then
            Key_F5_Sw = "ON"
        End If

        If e.KeyCode = Keys.Escape Then
            ' Esc ends the whole application from any field, with no save or confirmation in this
            ' handler.
            Call System.Windows.Forms.Application.Exit()
        End If
    End Sub

    Private Sub YK1I05F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview lets the form see the Return character first; marking it handled keeps it
        ' from reaching the focused control, since KeyDown already moved focus.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
        End If
    End Sub

    Private Sub YK1I05F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Needed so the form's KeyDown and KeyPress handlers run before the focused control's own
        ' handlers.
        Me.KeyPreview = True    'キー設定'
        '------------------------------------------------------------------------------------------------------------------------------'
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        If DB_KBN = "" Then
            ' A missing ini value stops start-up. Application.Exit does not return at once, so
            ' Exit Sub is needed to skip the rest of Load.
            Call System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        DB_SET = Iniset.ComminiRard("DB_SET")
        If DB_SET = "" Then
            Call System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then
            Call System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))

        If Wareki_Sta_yy = 0 Then
            Call System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        ' The label is the era name plus the current year minus the ini start year, padded to two
        ' digits. For example, a start year of 2018 in 2024 gives the era name followed by "06".
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM + Format(CInt(WK_Dsp_AREA), "00")

        Call dsp_init(0)

        ' Amount fields 02 to 10 reuse Text_Kin01's Enter and Leave logic instead of having their
        ' own handlers.
        AddHandler Text_Kin02.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin03.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin04.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin05.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin06.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin07.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin08.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_Kin09.Enter, AddressOf Text_Kin01_Enter
        AddHandler Text_kin10.Enter, AddressOf Text_Kin01_Enter
        '------------------------------------------------------------------------------------------------------------------------------'
        AddHandler Text_Kin02.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin03.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin04.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin05.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin06.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin07.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin08.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_Kin09.Leave, AddressOf Text_Kin01_Leave
        AddHandler Text_kin10.Leave, AddressOf Text_Kin01_Leave

        Me.Text = PG_ID + "[" + PG_NAME + "] "

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Characters from position 5 onward of the date-time text are appended to the era label;
        ' the first four are dropped.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid$(DspYMDHMS.DspDateTimeFuc(), 5, 100) & "     "
    End Sub

    Private Sub Text_KouYY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KouYY.Enter
        ' SetText binds the shared helper to this box first, then the settings limit it to two
        ' digits with no comma, decimals or minus sign, leading zeros allowed.
        Call Me.clsNum.SetText(Text_KouYY)
        clsNum.Comma = False
        clsNum.MaxLen = 2
        clsNum.UseDec = False
        clsNum.ZeroStart = True
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False
        '---'
        '----------------------------------------------------------------
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub

    Private Sub Text_KouYY_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KouYY.Leave
        ' An empty year defaults to "01".
        If Text_KouYY.Text = "" Then
            Text_KouYY.Text = "01"
        End If
    End Sub

    Private Sub Text_KouMM_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KouMM.Enter
        Call Me.clsNum.SetText(Text_KouMM)
        clsNum.Comma = False
        clsNum.MaxLen = 2
        clsNum.UseDec = False
        clsNum.ZeroStart = True
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False
        '---'
        '----------------------------------------------------------------
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    Private Sub Text_KouMM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KouMM.Leave

        Dim SWAR_KouHy_YM As String = ""
        Dim WAR_KouHy_YM As String = ""
        Dim SysYMD As DateTime
        Dim WAR_Input_YM As String = ""
        Dim SOrg_SQLBuff As String = ""
        Dim WAR_Keiyaku_YMD_FM As String = ""
        Dim WAR_Keiyaku_YMD_TO As String = ""

        ' Moving up with Left or Up leaves the field without any check or lookup.
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If

        If Text_KouMM.Text = "" Then
            Text_KouMM.Text = "01"
        End If
        If Text_KouMM.Text <> "" Then
            If Text_KouYY.Text = "" Then
                Text_KouYY.Focus()
                Exit Sub
            End If
            ' The month is checked as two-character text against "01" and "12"; an out-of-range
            ' value is cleared and focus returns.
            If (Text_KouMM.Text < "01") Or (Text_KouMM.Text > "12") Then
                Text_KouMM.Text = ""
                Text_KouMM.Focus()
                Return
            End If

            ' Builds the lowest allowed year-month: the first four characters of Ohnar_r(8) minus
            ' Kei_Seiyy, padded, plus its characters 5 and 6. With "202404" and 2018 this gives
            ' "0604", so an input of "0603" shows SYS032, clears the month and ends at the next
            ' check.
            SWAR_KouHy_YM = (CInt(Mid$(Ohnar_r(8), 1, 4)) - Kei_Seiyy)
            WAR_KouHy_YM = Format(CInt(SWAR_KouHy_YM), "00") & Mid$(Ohnar_r(8), 5, 2)

            WAR_Input_YM = Text_KouYY.Text + Text_KouMM.Text
            If WAR_Input_YM < WAR_KouHy_YM Then
                OrgMsgBox.MsgBoxSetFunc("SYS032", "")
                Text_KouMM.Text = ""
                Text_KouMM.Focus()
            End If

            If Text_KouYY.Text <> "" And Text_KouMM.Text <> "" Then
            Else
                Exit Sub
            End If
            '------------------------------------All Delete ---------------------------------------------'
            Call Init_Mesai_Proc()

            '------------------------------------------------------------------------------------------------------------------------------'
            Dgex1_10_SW = ""
            Call GaidoSet.Gaido_Set(DataGridViewEX1, 10)   ' 貸付契約情報 '

            '------------------------------------------------------------------------------------------------------------------------------'
            SOrg_SQLBuff = "SELECT 物件ヘッダー情報.物件名, 賃貸契約ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№, 契約者情報.氏名, 契約者情報.使用者氏名,"
            SOrg_SQLBuff = SOrg_SQLBuff & " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約者№, 賃貸契約ヘッダー情報.解約日,"
            SOrg_SQLBuff = SOrg_SQLBuff & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数"
            SOrg_SQLBuff = SOrg_SQLBuff & " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№) "
            SOrg_SQLBuff = SOrg_SQLBuff & " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"

            ' SWAR_KouHy_YM is reused to hold the year plus Kei_Seiyy. One day before the first of
            ' the entered month gives the last day of the previous month. For example, "06"/"04"
            ' with 2018 gives TO "20240331" and FM "20240301"; month "01" rolls back to December
            ' of the year before.
            SWAR_KouHy_YM = CInt(Text_KouYY.Text) + Kei_Seiyy
            SysYMD = New System.DateTime(CInt(SWAR_KouHy_YM), CInt(Text_KouMM.Text), 1)
            SysYMD = SysYMD.AddDays(-1)
            WAR_Keiyaku_YMD_TO = Format(SysYMD, "yyyyMMdd")
            WAR_Keiyaku_YMD_FM = Mid$(Format(SysYMD, "yyyyMMdd"), 1, 6) & "01"
            SOrg_SQLBuff = SOrg_SQLBuff & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & WAR_Keiyaku_YMD_FM & "' AND "
            SOrg_SQLBuff = SOrg_SQLBuff & " 賃貸契約ヘッダー情報.契約期間TO <= '" & WAR_Keiyaku_YMD_TO & "' "
            ' Only rows whose 解約日 and 更新日 are both '00000000' are selected.
            SOrg_SQLBuff = SOrg_SQLBuff & " AND 賃貸契約ヘッダー情報.解約日 = '00000000' "
            SOrg_SQLBuff = SOrg_SQLBuff & " AND 賃貸契約ヘッダー情報.更新日 = '00000000' "
            SOrg_SQLBuff = SOrg_SQLBuff & " ORDER BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約期間TO,賃貸契約ヘッダー情報.契約№"

            If GaidoSet.Tbl_Sel_Set_10(DataGridViewEX1, DB_KBN, DB_SET, SOrg_SQLBuff) Then
                ' With exactly one row, cells 2, 6 and 7 supply the contract number,
                ' Tintai_Keiyaku_No and Kousin_Kaisu before TinKeyHed_tbl_read runs. The grid is
                ' then emptied and focus moves on.
                If DataGridViewEX1.RowCount = 1 Then
                    Text_KeiYakuNo.Text = DataGridViewEX1.Rows(0).Cells(2).Value
                    Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(6).Value
                    '-----------'
                    Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(7).Value
                    '-----------'
                    Call TinKeyHed_tbl_read()
                    Text_YY_f.Focus()
                    DataGridViewEX1.RowCount = 0
                Else
                    ' With several rows the grid keeps them and the flags record grid 10 in state
                    ' "02"; no contract is chosen here.
                    Grd_Dsp_No = "10"
                    Dgex1_10_SW = "02"
                End If

            Else
                ' No match clears the grid marker, shows SYS034 and returns focus to the month.
                Grd_Dsp_No = ""
                OrgMsgBox.MsgBoxSetFunc("SYS034", "該当データが存在しません。(賃貸契約ヘッダー情報)")
                Text_KouMM.Focus()
            End If
        End If
    End Sub

    Private Sub Text_BuKenCD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BuKenCD.Enter
        ' Mono still enters this field after a Leave above has moved focus on (Windows does not).
        If Me.ActiveControl IsNot Text_BuKenCD Then Exit Sub
        ' The helper is set to six digits for the property code. Entering the field also empties
        ' the code, its name, the category and the contract number, so none of the old values stay
        ' paired with a new code.
        Call Me.clsNum.SetText(Text_BuKenCD)
        clsNum.Comma = False
        clsNum.MaxLen = 6
        clsNum.UseDec = False
        clsNum.ZeroStart = True
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False
        '---'
        Text_BuKenCD.Text = ""
        Labe_bukenNm.Text = ""
        Text_KashiKbn.Text = ""
        Labe_KasiKbnNm.Text = ""
        Text_KeiYakuNo.Text = ""
        '----------------------------------------------------------------'
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択] [Ｆ５＝賃貸契約情報ガイド表示選択]                    Ｅｓｃ：終了"

    End Sub

End Class
