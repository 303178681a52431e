' Drives a data-entry form: startup reads required settings, keyboard handlers move focus between
' fields, and each field's Enter and Leave events set up input rules and check or load data. Load
' must succeed first, because the settings it reads (DB_KBN, DB_SET) are passed to the F9 guide
' query, and it builds the era label that the timer shows. Form-level switches carry state between
' events: KeyUP_SW tells Leave handlers that focus is moving backward, and Grd_Dsp_No marks an
' open guide grid. Leaving the kind field or the lending field calls BukenHed_tbl_read and then
' Grid_Hed_Set, and calls Grid_Dtl_Set only when Read_Ok_Sw is empty and Up_Md is 1.
Partial Public Class YK1M05F
    Inherits System.Windows.Forms.Form

    Private Sub YK1M05F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Both switches are cleared on every key, so Leave handlers triggered by SelectNextControl
        ' below see only the current keystroke's direction.
        KeyUP_SW = ""
        KeyLOW_SW = ""

        ' The two grids keep their own Enter and arrow handling; elsewhere Enter and Down move
        ' forward (Shift reverses) and Up moves backward.
        If Me.ActiveControl.Name <> "DataGridViewEX1" And Me.ActiveControl.Name <> "DataGridViewEX2" Then

            If e.KeyCode = Keys.Enter And e.Control = False Then
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If

            If e.KeyCode = Keys.Down And e.Control = False Then
                KeyLOW_SW = "ON"
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If

            If e.KeyCode = Keys.Up And e.Control = False Then
                KeyUP_SW = "ON"
                ' Passing e.Shift as the forward flag makes plain Up move to the previous control
                ' and Shift+Up to the next.
                Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If
        End If

        ' Escape is checked outside the grid test, so it ends the program from any control.
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If

    End Sub

    Private Sub YK1M05F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Marking Enter handled stops the focused control from receiving the character, since
        ' KeyDown has already moved focus.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If

    End Sub

    Private Sub YK1M05F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' KeyPreview lets the form's KeyDown and KeyPress run before the focused control's
        ' handlers.
        Me.KeyPreview = True

        ' Each required setting that comes back empty ends the program; Exit Sub is needed because
        ' Application.Exit returns and the rest of Load would otherwise run.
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

        ' Val yields 0 for a missing or non-numeric value, so 0 is treated as not configured.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If

        ' The era year is the system year minus the configured value; a difference of 5 formats as
        ' "05", and a negative difference of 3 formats as "-03".
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy

        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")

        dsp_init(0)

        Me.Text = PG_ID & "[" & PG_NAME & "] "

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' The era label replaces the first four characters of the formatted date-time text,
        ' followed by the remainder from position 5 on.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) & "     "

    End Sub

    Private Sub Text_Buken_Cd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Buken_Cd.Enter
        ' clsNum is one shared helper that is rebound to whichever numeric field gains focus; here
        ' it allows six digits with no comma, decimals or minus sign.
        With clsNum
            .SetText(Text_Buken_Cd)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "Ｆ９：物件情報ガイド選択                                                    Ｅｓｃ：終了"
    End Sub

    Private Sub Text_Buken_Cd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_Buken_Cd.KeyDown

        ' Grd_Dsp_No is reset on every key, so a guide that was opened earlier does not keep the
        ' Leave handler from filling in a default.
        F9_SW = ""
        Grd_Dsp_No = 0


        Dim sel_SQL As String = ""

        If e.KeyCode = Keys.F9 Then
            DataGridViewEX2.Visible = False
            DataGridViewEX1.Visible = True

            GaidoSet.Gaido_Set(DataGridViewEX1, 3)

            sel_SQL = "SELECT * FROM 物件ヘッダー情報 "
            sel_SQL = sel_SQL & " ORDER BY 物件コード,貸付区分"

            ' When the guide loads, Grd_Dsp_No = 3 makes the Leave handler (which runs as focus
            ' moves to the grid) skip the "000000" default.
            If GaidoSet.Tbl_Sel_Set_3(Me.DataGridViewEX1, DB_KBN, DB_SET, sel_SQL) Then
                Grd_Dsp_No = 3
                F9_SW = "ON"
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_Buken_Cd.Focus()
            End If
        End If
    End Sub

    Private Sub Text_Buken_Cd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Buken_Cd.Leave

        ' The string comparison with "3" matches the numeric 3 set when the guide opens.
        If Grd_Dsp_No = "3" Then Exit Sub

        If Text_Buken_Cd.Text = "" Then
            Text_Buken_Cd.Text = "000000"
        End If

    End Sub

    Private Sub Text_Buken_Kbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Buken_Kbn.Enter
        With clsNum
            .SetText(Text_Buken_Kbn)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "1：建物　　２：駐車場　　３：土地                                           Ｅｓｃ：終了"
    End Sub

    Private Sub Text_Buken_Kbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Buken_Kbn.Leave

        ' Moving back with Up skips defaulting and checks, so the user can return to earlier
        ' fields.
        If KeyUP_SW = "ON" Then Exit Sub

        If Text_Buken_Kbn.Text = "" Then
            Text_Buken_Kbn.Text = "0"
        End If

        ' Buken_Chk reports through Chk_Sw; "NG" keeps focus on this field.
        Buken_Chk()
        If Chk_Sw = "NG" Then
            Text_Buken_Kbn.Focus()
            Exit Sub
        End If


        ' Kind 1 only enables the lending field, and reading is deferred to that field's Leave;
        ' kinds 2 and 3 force lending to 0 and read at once.
        If Text_Buken_Kbn.Text = 1 Then

            Label_Buken.Text = "建物　"
            Text_Kasituke_Kbn.Enabled = True
            Text_Kasituke_Kbn.Focus()

        ElseIf Text_Buken_Kbn.Text = 2 Then

            Label_Buken.Text = "駐車場"
            Text_Kasituke_Kbn.Text = "0"
            Label_Kasituke.Text = ""
            Text_Kasituke_Kbn.Enabled = False
            BukenHed_tbl_read()
            Grid_Hed_Set()
            ' An empty Read_Ok_Sw lets input continue to the name field; any other value returns
            ' focus to the kind field.
            If Read_Ok_Sw = "" Then
                If Up_Md = 1 Then
                    Grid_Dtl_Set()
                End If
                Text_Buken_Nm.Focus()
            Else
                Text_Buken_Kbn.Focus()
            End If

        ElseIf Text_Buken_Kbn.Text = 3 Then

            Label_Buken.Text = "土地　"
            Text_Kasituke_Kbn.Text = "0"
            Label_Kasituke.Text = ""
            Text_Kasituke_Kbn.Enabled = False
            BukenHed_tbl_read()
            Grid_Hed_Set()
            If Read_Ok_Sw = "" Then
                If Up_Md = 1 Then
                    Grid_Dtl_Set()
                    Text_Buken_Nm.Focus()
                End If
                Text_Buken_Nm.Focus()
            Else
                Text_Buken_Kbn.Focus()
            End If

        Else
            ' Any other value, including the default 0, clears the label and leaves the lending
            ' field enabled without reading.
            Label_Buken.Text = ""
            Text_Kasituke_Kbn.Enabled = True
        End If

    End Sub

    Private Sub Text_kasituke_Kbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kasituke_Kbn.Enter
        With clsNum
            .SetText(Text_Kasituke_Kbn)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "1：部屋　　２：駐車場                                                      Ｅｓｃ：終了"
    End Sub

    Private Sub Text_Kasituke_Kbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kasituke_Kbn.Leave

        If KeyUP_SW = "ON" Then Exit Sub

        If Text_Kasituke_Kbn.Text = "" Then
            Text_Kasituke_Kbn.Text = "0"
        End If

        ' Values other than 1 and 2 leave Label_Kasituke with whatever text it held before.
        If Text_Kasituke_Kbn.Text = 1 Then
            Label_Kasituke.Text = "部屋　"
        ElseIf Text_Kasituke_Kbn.Text = 2 Then
            Label_Kasituke.Text = "駐車場"
        End If

        BukenHed_tbl_read()
        ' Up_Md 0 performs an extra second read before the header grid is filled.
        If Up_Md = 0 Then
            BukenHed_tbl2_read()
        End If
        Grid_Hed_Set()
        If Read_Ok_Sw = "" Then
            If Up_Md = 1 Then
                Grid_Dtl_Set()
            End If
        Else
            Leave_Focus(Text_Kasituke_Kbn)
            Exit Sub
        End If
    End Sub

    Private Sub Text_Buken_Nm_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Buken_Nm.Enter
        ' clsNomal is likewise rebound per field, with a 20-character limit here.
        With clsNomal
            .SetText(Text_Buken_Nm)
            .MaxLen = 20
        End With
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
    End Sub

    Private Sub Text_Buken_Nm_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Buken_Nm.Leave
        ' The same 20 limit given to MaxLen is passed to StrHanZenFunc when focus leaves.
        Text_Buken_Nm.Text = OrgFormat.StrHanZenFunc(Text_Buken_Nm.Text, 20)
    End Sub

    Private Sub Text_Ryakusyou_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Ryakusyou.Enter
        With clsNomal
            .SetText(Text_Ryakusyou)
            .MaxLen = 10
        End With
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
    End Sub

    Private Sub Text_Ryakusyou_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Ryakusyou.Leave
        ' Uses the 10 limit matching this field's MaxLen.
        Text_Ryakusyou.Text = OrgFormat.StrHanZenFunc(Text_Ryakusyou.Text, 10)
    End Sub

End Class
