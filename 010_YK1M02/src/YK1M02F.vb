' Maintains the rows of the 物件項目情報 table through a Windows form; each row is keyed by property
' kind, lending kind and management item code. Load reads its settings through Iniset and closes
' the application if any is missing, then dsp_init clears the inputs and dsp_Grid fills the grid
' with every row. Each text box's Enter handler points the shared numeric helper clsNum at that
' box, and its Leave handler checks the value and sets a label. The three key boxes drive
' buken_tbl_read, which sets Up_Md to 1 when the key exists and 0 when it does not.
' Text_kaku_Leave then validates every box and turns Up_Md and the typed digit into up_mode, which
' File_UP_Proc turns into an INSERT, UPDATE or DELETE before the form is reset.
Option Explicit On

Imports GarneNo

Public Class YK1M02F

    ''' <summary>
    ''' Helper objects for settings, input control, database reads and writes, messages, clock text
    ''' and grid setup; each is created once with the form and shared by all its handlers.
    ''' </summary>
    Dim SysErrRog As ClassErrRog = New ClassErrRog
    Dim Iniset As ClassIni = New ClassIni
    Dim clsNomal As ClassChraTxt = New ClassChraTxt
    Dim clsNum As ClassNumTxt = New ClassNumTxt
    Dim claComb As ClassComboTxt = New ClassComboTxt
    Dim MstRead As ClassDbIndxMSTRead = New ClassDbIndxMSTRead
    Dim MltRead As ClassDbIndxMltRade = New ClassDbIndxMltRade
    Dim MstIO As ClassDbIndxMSTKou = New ClassDbIndxMSTKou
    Dim MltIO As ClassDbIndxMltKou = New ClassDbIndxMltKou
    Dim OrgFormat As ClassFormat = New ClassFormat
    Dim OrgMsgBox As ClassMsgBox = New ClassMsgBox
    Dim DspYMDHMS As ClassDspDateTime = New ClassDspDateTime
    Dim DspGridSet As ClassOrgGridSet = New ClassOrgGridSet
    ''' <summary>
    ''' DB_KBN and DB_SET are read from the settings at load and passed unchanged to every database
    ''' read and write helper call.
    ''' </summary>
    Dim DB_KBN As String
    Dim DB_SET As String
    Dim INI_FILE As String = "COMMON.INI"
    ''' <summary>
    ''' PG_ID and PG_NAME make up the window title set at the end of load.
    ''' </summary>
    Dim PG_ID As String = "YK1M02"
    Dim PG_NAME As String = "物件項目メンテナンス処理"
    ''' <summary>
    ''' Set only by buken_tbl_read: "1" when the key in the three key boxes already exists in
    ''' 物件項目情報, "0" when it does not; Text_kaku_Leave uses it to choose insert, update or delete.
    ''' </summary>
    Dim Up_Md As String
    ''' <summary>
    ''' Operation chosen in Text_kaku_Leave: 0 none, 1 insert, 2 update, 3 delete; File_UP_Proc
    ''' branches on it.
    ''' </summary>
    Dim up_mode As String
    ''' <summary>
    ''' ON when the item code has a name, either from an existing 物件項目情報 row or from 管理項目情報; OFF
    ''' stops Text_kaku_Leave from saving.
    ''' </summary>
    Dim Read_KamokuSW As String
    ''' <summary>
    ''' Set ON when F9 in Text_bukenkbn sends focus to the grid, and back to OFF by any other key
    ''' pressed in that box.
    ''' </summary>
    Dim F9_SW As String
    ''' <summary>
    ''' The era name and the era start offset from the settings; the offset is subtracted from the
    ''' current year to build the status-bar prefix.
    ''' </summary>
    Dim Wareki_NM As String
    Dim Wareki_Sta_yy As Integer
    ''' <summary>
    ''' Captured once when the form is created; the era year in WK_Dsp_AREA is computed from it only
    ''' at load.
    ''' </summary>
    Dim Sys_date As Date = Date.Now
    Dim WK_Dsp_AREA As String

    '==============================================================================
    '　   処理名：フォームLoad処理
    '　  　機能：主な処理を行う
    '==============================================================================
    Private Sub YK1M02F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form's KeyDown and KeyPress handlers see keys before the focused control does;
        ' the Enter and arrow navigation and the Escape exit depend on this.
        Me.KeyPreview = True
        '------------------------------------------------------------------------------------------
        '   コモンＩＮＩより情報設定
        '   ＤＢネーム取得
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        ' An empty value ends the application, and the same check follows for each required
        ' setting.
        If DB_KBN = "" Then
            Application.Exit()
            Exit Sub
        End If
        '   ＤＢネーム取得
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

        ' Val turns a missing or non-numeric value into 0, which is treated as a missing setting.
        Wareki_Sta_yy = CInt(Val(Iniset.ComminiRard("Wareki_Sta_yy")))
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If

        ' Example: if the current year is 7 more than Wareki_Sta_yy, the result is "7", and the
        ' next step pads it to "07" after the era name; a difference of 100 or more keeps all its
        ' digits.
        WK_Dsp_AREA = CStr(Sys_date.Year - Wareki_Sta_yy)
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")

        ' This must run after DB_KBN and DB_SET are set, because dsp_Grid reads the table with
        ' them.
        dsp_init()

        Me.Text = PG_ID & "[" & PG_NAME & "] "
    End Sub

    ''' <summary>
    ''' Outside the grid, Enter and Down move forward in tab order (backward with Shift) and Up
    ''' moves backward (forward with Shift); the grid keeps these keys for its own row movement.
    ''' Escape exits from anywhere, including the grid.
    ''' </summary>
    Private Sub YK1M02F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If Me.ActiveControl.Name <> "DataGridViewEX1" Then
            If e.KeyCode = Keys.Enter AndAlso Not e.Control Then
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.Down AndAlso Not e.Control Then
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.Up AndAlso Not e.Control Then
                Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If
        End If
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If
    End Sub

    Private Sub YK1M02F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' キー操作判定処理
        '「ENTER」キーでの「ビープ音」を抑止
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            '押下されたキーが「ENTER」の場合は、イベント(ビープ音)をキャンセル
            e.Handled = True
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Drops the first four characters of the helper's date-time text and puts the era string
        ' computed at load in front of the rest.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc(), 5, 100) & "     "
    End Sub

    Private Sub Text_bukenkbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_bukenkbn.Enter
        '物件区分 
        With clsNum
            ' Each Enter handler points the single shared clsNum helper at the box gaining focus
            ' and sets its options; this box takes one digit with no comma, decimal or minus sign.
            .SetText(Text_bukenkbn)
            .Comma = 0
            .MaxLen = 1
            .UseDec = 0
            .ZeroStart = 1
            .UseSetFocus = 1
            .Mainasu = 0
        End With
        ' The hint lists the valid property kinds and says that F9 moves to the grid to pick a
        ' row.
        Labe_Memo.Text = "１：建物　２：駐車場　３：土地" &
        "                                             Ｅｓｃ：終了" & vbCrLf
        Labe_Memo.Text = Labe_Memo.Text & "[Ｆ９＝物件項目ガイド選択へ]"
    End Sub

    Private Sub Text_bukenkbn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_bukenkbn.KeyDown
        ' F9 moves to the grid only when it has rows; F9_SW tells the Leave handler that follows
        ' to skip its checks.
        If e.KeyCode = Keys.F9 Then
            If DataGridViewEX1.RowCount > 0 Then
                F9_SW = "ON"
                DataGridViewEX1.Focus()
            End If
        Else
            ' Any other key clears the flag, so the normal leave checks apply again.
            F9_SW = "OFF"
        End If

    End Sub

    Private Sub Text_bukenkbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_bukenkbn.Leave
        If F9_SW = "ON" Then
            ' Focus is moving to the grid, whose chosen row will overwrite this box, so nothing is
            ' checked.
            Exit Sub
        End If

        ' A blank becomes 0 so that CDbl below does not throw on an empty string.
        If Text_bukenkbn.Text = "" Then Text_bukenkbn.Text = CStr(0)

        If CDbl(Text_bukenkbn.Text) = 1 Then
            Label_buken.Text = "建物　"
        ElseIf CDbl(Text_bukenkbn.Text) = 2 Then
            Label_buken.Text = "駐車場"
        ElseIf CDbl(Text_bukenkbn.Text) = 3 Then
            Label_buken.Text = "土地　"
        Else
            Label_buken.Text = ""
        End If
        ' Only a building (1) has a lending kind. For example, 2 shows 駐車場, forces the lending
        ' kind to 0, clears its label and sends focus straight to the item code.
        If CDbl(Text_bukenkbn.Text) = 1 Then
            Text_kasitukekbn.Focus()
        Else
            Text_kasitukekbn.Text = CStr(0)
            Label_kasituke.Text = ""
            Text_kamokucd.Focus()
        End If
    End Sub

    Private Sub Text_kasitukekbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kasitukekbn.Enter
        '貸付区分
        With clsNum
            .SetText(Text_kasitukekbn)
            .Comma = 0
            .MaxLen = 1
            .UseDec = 0
            .ZeroStart = 1
            .UseSetFocus = 1
            .Mainasu = 0
        End With
        ' The default is also applied here so the hint can be chosen even if the property kind box
        ' was never left through its own handler.
        If Text_bukenkbn.Text = "" Then Text_bukenkbn.Text = CStr(0)
        If CDbl(Text_bukenkbn.Text) = 1 Then
            Labe_Memo.Text = "１：部屋  ２：駐車場" & _
            "                                                      Ｅｓｃ：終了"
        Else
            Labe_Memo.Text = "                                                                         Ｅｓｃ：終了"
        End If
    End Sub

    Private Sub Text_kasitukekbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kasitukekbn.Leave
        If Text_kasitukekbn.Text = "" Then Text_kasitukekbn.Text = CStr(0)
        ' A 0 clears the label. The label below is set only when the property kind is a building;
        ' for other kinds it stays cleared, as here or by Text_bukenkbn_Leave.
        If CDbl(Text_kasitukekbn.Text) = 0 Then Label_kasituke.Text = ""

        If CDbl(Text_bukenkbn.Text) = 1 Then
            If CDbl(Text_kasitukekbn.Text) = 1 Then
                Label_kasituke.Text = "部屋　"
            ElseIf CDbl(Text_kasitukekbn.Text) = 2 Then
                Label_kasituke.Text = "駐車場"
            Else
                Label_kasituke.Text = ""
            End If
        End If
    End Sub

    Private Sub Text_kamokucd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kamokucd.Enter
        '科目コード
        With clsNum
            .SetText(Text_kamokucd)
            .Comma = 0
            ' Up to six digits; Text_kamokucd_Leave turns an empty value into 000000.
            .MaxLen = 6
            .UseDec = 0
            .ZeroStart = 1
            .UseSetFocus = 1
            .Mainasu = 0
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_kamokucd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kamokucd.Leave
        '科目ｺｰﾄﾞ
        Dim ItmRead() As String

        ' A blank is looked up as item code 0.
        If Text_kamokucd.Text = "" Then Text_kamokucd.Text = "000000"
        ' Looks up the full key first. If the row exists, buken_tbl_read fills every box and the
        ' item name and sets Up_Md to 1, and this handler does nothing more.
        Call buken_tbl_read()
        ' Only for a new key is the name looked up in 管理項目情報; Val drops leading zeros, so 000123
        ' is sent as 123.
        If CDbl(Up_Md) = 0 Then
            Dim Up_KES As Integer
            Dim szCmd As String

            szCmd = "SELECT * FROM 管理項目情報 WHERE 管理項目コード = " & Val(Text_kamokucd.Text)
            szCmd = szCmd & " ORDER BY 管理項目コード"

            ItmRead = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, szCmd, "管理項目情報", "")

            ' The read helper puts a status in the last array element. EOF or ERR there means no
            ' row; otherwise element 1 is shown in Label_kamoku.
            Up_KES = ItmRead.Length - 1
            If ItmRead(Up_KES) <> "EOF" And ItmRead(Up_KES) <> "ERR" Then
                Label_kamoku.Text = ItmRead(1)
                Read_KamokuSW = "ON"
            Else
                '未登録
                Label_kamoku.Text = ""
                ' OFF makes Text_kaku_Leave refuse to save and send focus back to the item code.
                Read_KamokuSW = "OFF"
            End If
        End If
    End Sub

    Private Sub Text_nyukinkbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_nyukinkbn.Enter
        '入金管理　区分
        With clsNum
            .SetText(Text_nyukinkbn)
            .Comma = 0
            ' One digit; Text_kaku_Leave accepts only 0 or 1.
            .MaxLen = 1
            .UseDec = 0
            .ZeroStart = 1
            .UseSetFocus = 1
            .Mainasu = 0
        End With
        Labe_Memo.Text = "０：管理しない　１：管理する" &
        "                                               Ｅｓｃ：終了"

    End Sub

    Private Sub Text_nyukinkbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_nyukinkbn.Leave
        ' The label is cleared first, so a value other than 0 or 1 leaves it blank.
        Label_nyukin.Text = ""
        If Text_nyukinkbn.Text = "" Then Text_nyukinkbn.Text = CStr(0)
        If CDbl(Text_nyukinkbn.Text) = 0 Then Label_nyukin.Text = "管理しない"
        If CDbl(Text_nyukinkbn.Text) = 1 Then Label_nyukin.Text = "管理する　"
    End Sub

    Private Sub Text_keiyakuiti_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_keiyakuiti.Enter
        '契約表示　位置
        With clsNum
            .SetText(Text_keiyakuiti)
            .Comma = 0
            ' Two digits; values above 10 are refused here and again in Text_kaku_Leave.
            .MaxLen = 2
            .UseDec = 0
            .ZeroStart = 1
            .UseSetFocus = 1
            .Mainasu = 0
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_keiyakuiti_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_keiyakuiti.Leave
        If Text_keiyakuiti.Text = "" Then Text_keiyakuiti.Text = CStr(0)
        ' A value over 10 pulls focus back; an empty box counts as 0, which is accepted.
        If CDbl(Text_keiyakuiti.Text) > 10 Then Text_keiyakuiti.Focus()
    End Sub

    Private Sub Text_sinkikbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_sinkikbn.Enter
        '新規出力　区分 
        With clsNum
            .SetText(Text_sinkikbn)
            .Comma = 0
            .MaxLen = 1
            .UseDec = 0
            .ZeroStart = 1
            .UseSetFocus = 1
            .Mainasu = 0
        End With
        Labe_Memo.Text = "０：出力しない　１：出力する" &
        "                                               Ｅｓｃ：終了"

    End Sub

    Private Sub Text_sinkikbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_sinkikbn.Leave
        If Text_sinkikbn.Text = "" Then Text_sinkikbn.Text = CStr(0)
        ' A value above 1 pulls focus back, and neither label line below matches, so the label
        ' keeps its earlier text.
        If CDbl(Text_sinkikbn.Text) > 1 Then Text_sinkikbn.Focus()

        If CDbl(Text_sinkikbn.Text) = 0 Then Label_sinki.Text = "出力しない"
        If CDbl(Text_sinkikbn.Text) = 1 Then Label_sinki.Text = "出力する　"
    End Sub

    Private Sub Text_tujyokbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_tujyokbn.Enter
        '通常月出力　区分
        With clsNum
            .SetText(Text_tujyokbn)
            .Comma = 0
            .MaxLen = 1
            .UseDec = 0
            .ZeroStart = 1
            .UseSetFocus = 1
            .Mainasu = 0
        End With
        Labe_Memo.Text = "０：出力しない　１：出力する" &
        "                                               Ｅｓｃ：終了"

    End Sub

    Private Sub Text_tujyokbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_tujyokbn.Leave
        If Text_tujyokbn.Text = "" Then Text_tujyokbn.Text = CStr(0)
        ' Same rule as the new-contract flag: only 0 or 1 is kept.
        If CDbl(Text_tujyokbn.Text) > 1 Then Text_tujyokbn.Focus()

        If CDbl(Text_tujyokbn.Text) = 0 Then Label_tujyo.Text = "出力しない"
        If CDbl(Text_tujyokbn.Text) = 1 Then Label_tujyo.Text = "出力する　"
    End Sub

    Private Sub Text_kousinkbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kousinkbn.Enter
        '更新出力　区分
        With clsNum
            .SetText(Text_kousinkbn)
            .Comma = 0
            .MaxLen = 1
            .UseDec = 0
            .ZeroStart = 1
            .UseSetFocus = 1
            .Mainasu = 0
        End With
        Labe_Memo.Text = "０：出力しない　１：出力する" &
        "                                               Ｅｓｃ：終了"

    End Sub

    Private Sub Text_kousinkbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kousinkbn.Leave
        If Text_kousinkbn.Text = "" Then Text_kousinkbn.Text = "0"
        ' Same rule as the other output flags: only 0 or 1 is kept.
        If CDbl(Text_kousinkbn.Text) > 1 Then Text_kousinkbn.Focus()

        If CDbl(Text_kousinkbn.Text) = 0 Then Label_kousin.Text = "出力しない"
        If CDbl(Text_kousinkbn.Text) = 1 Then Label_kousin.Text = "出力する　"

    End Sub


    ''' <summary>
    ''' A click on a data row copies the three key columns into the key boxes and reloads the full
    ''' row through buken_tbl_read, so editing starts from the stored values.
    ''' </summary>
    Private Sub DataGridViewEX1_CellClick(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                Handles DataGridViewEX1.CellClick

        Dim i As Long
        ' RowIndex is -1 for the header row, which is ignored.
        If e.RowIndex < 0 Then Exit Sub
        i = e.RowIndex
        ' Column 2 holds the code that dsp_Grid already padded to six digits.
        Text_bukenkbn.Text = CStr(DataGridViewEX1.Rows(CInt(i)).Cells(0).Value)
        Text_kasitukekbn.Text = CStr(DataGridViewEX1.Rows(CInt(i)).Cells(1).Value)
        Text_kamokucd.Text = CStr(DataGridViewEX1.Rows(CInt(i)).Cells(2).Value)
        Call buken_tbl_read()
        ' Focus goes to the first non-key box, so the key boxes' Leave handlers do not run on this
        ' path.
        Text_nyukinkbn.Focus()
    End Sub

    Private Sub DataGridViewEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Labe_Memo.Text = "行を選択して下さい。　　　Ｆ９：行選択" &
        "                                     Ｅｓｃ：終了"

    End Sub

    ''' <summary>
    ''' F9 here does the same as a cell click, using the row of the current cell.
    ''' </summary>
    Private Sub DataGridViewEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX1.KeyDown
        '選択行データ表示
        Dim i As Long
        If e.KeyCode = Keys.F9 Then
            i = CInt(DataGridViewEX1.CurrentCell.RowIndex)
            Text_bukenkbn.Text = CStr(DataGridViewEX1.Rows(CInt(i)).Cells(0).Value)
            Text_kasitukekbn.Text = CStr(DataGridViewEX1.Rows(CInt(i)).Cells(1).Value)
            Text_kamokucd.Text = CStr(DataGridViewEX1.Rows(CInt(i)).Cells(2).Value)
            Call buken_tbl_read()
            Text_nyukinkbn.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Unlike the other boxes, clsNum is set with ZeroStart 0 for the confirm box.
    ''' </summary>
    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        With clsNum
            .SetText(Text_kaku)
            .Comma = 0
            .MaxLen = 1
            .UseDec = 0
            .ZeroStart = 0
            .UseSetFocus = 1
            .Mainasu = 0
        End With
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：出力　　　　" &
         "                                               Ｅｓｃ：終了"
        ' The box is emptied on each entry, so leaving it without typing a digit does nothing in
        ' Text_kaku_Leave.
        Text_kaku.Text = ""
    End Sub

    ''' <summary>
    ''' Saves when the confirm box is left holding a digit. It checks the boxes in screen order and
    ''' sends focus to the first bad one, then maps the digit and Up_Md to up_mode and calls
    ''' File_UP_Proc; on success the whole form is reset and the grid reloaded.
    ''' </summary>
    Private Sub Text_kaku_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Leave
        Dim Kousin As Object

        ' Reset to 0 so a mode left over from an earlier save is never reused.
        up_mode = CStr(0)
        ' An empty confirm box means the user is only passing through, so nothing is checked.
        If Text_kaku.Text = "" Then Exit Sub
        ' Every box must be filled; the first empty one in screen order gets focus.
        If Text_bukenkbn.Text = "" Then
            Text_bukenkbn.Focus()
            Exit Sub
        End If
        If Text_kasitukekbn.Text = "" Then
            Text_kasitukekbn.Focus()
            Exit Sub
        End If
        If Text_kamokucd.Text = "" Then
            Text_kamokucd.Focus()
            Exit Sub
        End If
        If Text_nyukinkbn.Text = "" Then
            Text_nyukinkbn.Focus()
            Exit Sub
        End If
        If Text_keiyakuiti.Text = "" Then
            Text_keiyakuiti.Focus()
            Exit Sub
        End If

        If Text_sinkikbn.Text = "" Then
            Text_sinkikbn.Focus()
            Exit Sub
        End If
        If Text_tujyokbn.Text = "" Then
            Text_tujyokbn.Focus()
            Exit Sub
        End If
        If Text_kousinkbn.Text = "" Then
            Text_kousinkbn.Focus()
            Exit Sub
        End If

        ' Key rules: a building (1) needs lending kind 1 or 2, kinds 2 and 3 need lending kind 0,
        ' and any other property kind is refused.
        Select Case Text_bukenkbn.Text
            Case CStr(1)
                If CDbl(Text_kasitukekbn.Text) < 1 _
                    Or CDbl(Text_kasitukekbn.Text) > 2 Then
                    Text_kasitukekbn.Focus()
                    Exit Sub
                End If
            Case CStr(2) To CStr(3)
                If CDbl(Text_kasitukekbn.Text) <> 0 Then
                    Text_kasitukekbn.Focus()
                    Exit Sub
                End If
            Case Else
                Text_bukenkbn.Focus()
                Exit Sub
        End Select

        ' An item code with no name found in 管理項目情報 for a new key blocks the save.
        If Read_KamokuSW = "OFF" Then
            Label_kamoku.Text = Read_KamokuSW
            Text_kamokucd.Focus()
            Exit Sub
        End If

        ' The same limits as in the Leave handlers are checked again before anything is written: 0
        ' or 1 for the flags and at most 10 for the display position.
        If CDbl(Text_nyukinkbn.Text) > 1 Then
            Text_nyukinkbn.Focus()
            Exit Sub
        End If

        If CDbl(Text_keiyakuiti.Text) > 10 Then
            Text_keiyakuiti.Focus()
            Exit Sub
        End If

        If CDbl(Text_sinkikbn.Text) > 1 Then
            Text_sinkikbn.Focus()
            Exit Sub
        End If
        If CDbl(Text_tujyokbn.Text) > 1 Then
            Text_tujyokbn.Focus()
            Exit Sub
        End If
        If CDbl(Text_kousinkbn.Text) > 1 Then
            Text_kousinkbn.Focus()
            Exit Sub
        End If

        ' Mapping: 1 on a new key (Up_Md 0) gives insert 1, 1 on an existing key gives update 2,
        ' and 9 on an existing key gives delete 3. A 9 on a new key or any other digit leaves 0
        ' and returns focus to the confirm box.
        If CDbl(Text_kaku.Text) = 1 Then
            If CDbl(Up_Md) = 1 Then
                up_mode = CStr(2)
            Else
                up_mode = CStr(1)
            End If
        End If
        If CDbl(Text_kaku.Text) = 9 Then
            If CDbl(Up_Md) = 1 Then
                up_mode = CStr(3)
            End If
        End If
        '更新LP
        If CDbl(up_mode) = 0 Then
            Text_kaku.Focus()
            Exit Sub
        Else
            Kousin = File_UP_Proc()
        End If

        ' File_UP_Proc returns False after showing its error message; focus returns to the first
        ' key box and the inputs are kept, so the user can try again.
        If Kousin = False Then
            Text_bukenkbn.Focus()
            Exit Sub
        End If

        ' After a successful write the form is cleared and the grid rebuilt, so the grid shows the
        ' change.
        dsp_init()

    End Sub

    ''' <summary>
    ''' Clears every box and label, then sets up the nine grid columns and reloads the rows; called
    ''' at load and after each successful save.
    ''' </summary>
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        Text_kaku.Text = ""

        Text_bukenkbn.Text = ""
        Text_kasitukekbn.Text = ""
        Text_kamokucd.Text = ""

        Text_nyukinkbn.Text = ""
        Text_keiyakuiti.Text = ""

        Text_sinkikbn.Text = ""
        Text_tujyokbn.Text = ""
        Text_kousinkbn.Text = ""

        Label_buken.Text = ""
        Label_kasituke.Text = ""
        Label_kamoku.Text = ""
        Label_nyukin.Text = ""
        Label_sinki.Text = ""
        Label_tujyo.Text = ""
        Label_kousin.Text = ""

        'グリッドヘッダー部（物件ヘッダー）
        Try
            ' Each column call gets the height and width of its matching label, Label31 to Label39
            ' in column order.
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 0, "物　件", Label31.Size.Height, Label31.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 1, "貸　付", Label32.Size.Height, Label32.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 2, "項目CD", Label33.Size.Height, Label33.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 3, "項目名", Label34.Size.Height, Label34.Size.Width, "TEXT", "", "000")

            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 4, "入金管理区分", Label35.Size.Height, Label35.Size.Width, "TEXT", "", "000")

            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 5, "契約表示位置", Label36.Size.Height, Label36.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 6, "新規出力区分", Label37.Size.Height, Label37.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 7, "通常月出力区分", Label38.Size.Height, Label38.Size.Width, "TEXT", "", "000")

            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 8, "更新出力区分", Label39.Size.Height, Label39.Size.Width, "TEXT", "", "000")

            DataGridViewEX1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewEX1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewEX1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            DataGridViewEX1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            ' DataGridView1のヘッダーの色設定
            ' （.ForeColor:前景色 = 文字の色／.BackColor:背景色）
            DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)
            ' Sorting is turned off on every column, so rows stay in the key order the query
            ' returns.
            DataGridViewEX1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

            DataGridViewEX1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable

            ' Users cannot delete grid rows directly; rows are deleted only through confirm digit
            ' 9.
            DataGridViewEX1.AllowUserToDeleteRows = False
            '物件 
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 0, 0, 1, 25)
            '貸付
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 1, 0, 1, 25)
            '項目コード
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 2, 0, 1, 25)
            '項目名
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 3, 0, 2, 25)
            '入金管理区分
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 4, 0, 2, 25)
            '契約表示位置
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 5, 0, 1, 25)
            '新規出力区分
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 6, 0, 2, 25)
            '通常月出力区分
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 7, 0, 2, 25)
            '更新出力区分
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 8, 0, 2, 25)

            DataGridViewEX1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            DataGridViewEX1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

        Catch ex As Exception
            ' If the grid setup throws, the method returns without reloading the grid.
            Exit Sub
        End Try

        ' Rows are loaded only after column setup, because dsp_Grid writes to columns 0 to 8 by
        ' index.
        Call dsp_Grid()

    End Sub

    ''' <summary>
    ''' Reads all of 物件項目情報 in key order through the multi-row reader and writes one grid row per
    ''' record, adding a text meaning to each flag column.
    ''' </summary>
    Private Sub dsp_Grid()
        Dim I As Integer
        Dim Up_KES As Integer
        Dim szCmd As String

        Dim Item() As String
        I = 0
        Up_KES = 0

        szCmd = "SELECT * FROM 物件項目情報 ORDER BY 物件区分,貸付区分,管理項目CD"

        ' The open call returns a status array; EOF or ERR in its last element means there are no
        ' rows and the loop is skipped. The last index found here is reused for every later
        ' record, so each record array must have the same length.
        Item = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, szCmd, "物件項目情報")
        Up_KES = Item.Length - 1

        ' The row count starts at 0, so rows from an earlier load are dropped.
        DataGridViewEX1.RowCount = I
        Do While Not (Item(Up_KES) = "EOF" Or Item(Up_KES) = "ERR")

            ' Each call fetches the next record, and its status is checked again before a row is
            ' added.
            Item = MltRead.DbIndxMltReadFuc(DB_KBN)

            If Item(Up_KES) = "EOF" Or Item(Up_KES) = "ERR" Then
                Exit Do
            End If

            I = I + 1

            ' The grid grows by one row per record, so I - 1 is the new row's index.
            DataGridViewEX1.RowCount = I
            DataGridViewEX1(0, I - 1).Value = Item(0)

            DataGridViewEX1(1, I - 1).Value = Item(1)

            ' Example: code 123 is shown as 000123, matching the format of Text_kamokucd.
            DataGridViewEX1(2, I - 1).Value = Format(CInt(Item(2)), "000000")
            DataGridViewEX1(3, I - 1).Value = Item(3)
            DataGridViewEX1(4, I - 1).Value = Item(4)
            ' Flag columns show the digit followed by its meaning, e.g. 0 becomes "0:管理しない";
            ' values other than 0 or 1 show only the digit.
            If CDbl(Item(4)) = 0 Then
                DataGridViewEX1(4, I - 1).Value += ":管理しない"
            End If
            If CDbl(Item(4)) = 1 Then
                DataGridViewEX1(4, I - 1).Value += ":管理する　"
            End If

            ' The display position is shown with two digits, e.g. 5 as 05.
            DataGridViewEX1(5, I - 1).Value = Format(CInt(Item(5)), "00")
            DataGridViewEX1(6, I - 1).Value = Item(6)

            If CDbl(Item(6)) = 0 Then
                DataGridViewEX1(6, I - 1).Value += ":出力しない"
            End If
            If CDbl(Item(6)) = 1 Then
                DataGridViewEX1(6, I - 1).Value += ":出力する　"
            End If

            DataGridViewEX1(7, I - 1).Value = Item(7)

            If CDbl(Item(7)) = 0 Then
                DataGridViewEX1(7, I - 1).Value += ":出力しない"
            End If
            If CDbl(Item(7)) = 1 Then
                DataGridViewEX1(7, I - 1).Value += ":出力する　"
            End If

            DataGridViewEX1(8, I - 1).Value = Item(8)
            '更新出力区分
            If CDbl(Item(8)) = 0 Then
                DataGridViewEX1(8, I - 1).Value += ":出力しない"
            End If

            If CDbl(Item(8)) = 1 Then
                DataGridViewEX1(8, I - 1).Value += ":出力する　"
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Looks up the row for the three key boxes. When found, it overwrites every box and label with
    ''' the stored values and sets Up_Md to 1 and Read_KamokuSW to ON. Otherwise it sets Up_Md to 0
    ''' and clears only the non-key boxes and their labels.
    ''' </summary>
    Private Sub buken_tbl_read()
        Dim szCmd As String
        Dim Up_KES As Integer

        Dim ItmRead() As String

        ' Val turns each box into a number, so a blank becomes 0 and leading zeros are dropped.
        szCmd = "SELECT * FROM 物件項目情報 WHERE 物件区分 = " & Val(Text_bukenkbn.Text) & "And 貸付区分 = " & Val(Text_kasitukekbn.Text)
        szCmd = szCmd & "And 管理項目CD = " & Val(Text_kamokucd.Text) _
        & " ORDER BY 物件区分,貸付区分,管理項目CD"

        ItmRead = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, szCmd, "物件項目情報", "")
        Up_KES = ItmRead.Length - 1
        If ItmRead(CInt(Up_KES)) <> "EOF" And ItmRead(CInt(Up_KES)) <> "ERR" Then
            Up_Md = CStr(1)
            Read_KamokuSW = "ON"
            ' Stored values are reformatted: kinds and flags to one digit, the code to six digits
            ' and the display position to two, the same widths the grid uses.
            Text_bukenkbn.Text = Format(CInt(ItmRead(0)), "0")
            If CDbl(ItmRead(0)) = 1 Then
                Label_buken.Text = "建物　"
            End If
            If CDbl(ItmRead(0)) = 2 Then
                Label_buken.Text = "駐車場"
            End If
            If CDbl(ItmRead(0)) = 3 Then
                Label_buken.Text = "土地　"
            End If

            Text_kasitukekbn.Text = Format(CInt(ItmRead(1)), "0")
            If CDbl(ItmRead(1)) = 0 Then
                Label_kasituke.Text = ""
            End If
            If CDbl(ItmRead(1)) = 1 Then
                Label_kasituke.Text = "部屋　"
            End If
            If CDbl(ItmRead(1)) = 2 Then
                Label_kasituke.Text = "駐車場"
            End If

            Text_kamokucd.Text = Format(CInt(ItmRead(2)), "000000")
            ' Element 3 is the item name stored with the row; an update writes this label text
            ' back.
            Label_kamoku.Text = ItmRead(3)

            Text_nyukinkbn.Text = Format(CInt(ItmRead(4)), "0")
            If CDbl(ItmRead(4)) = 0 Then
                Label_nyukin.Text = "管理しない"
            End If
            If CDbl(ItmRead(4)) = 1 Then
                Label_nyukin.Text = "管理する　"
            End If

            Text_keiyakuiti.Text = Format(CInt(ItmRead(5)), "00")

            Text_sinkikbn.Text = Format(CInt(ItmRead(6)), "0")
            If CDbl(ItmRead(6)) = 0 Then
                Label_sinki.Text = "出力しない"
            End If
            If CDbl(ItmRead(6)) = 1 Then
                Label_sinki.Text = "出力する　"
            End If
            Text_tujyokbn.Text = Format(CInt(ItmRead(7)), "0")
            If CDbl(ItmRead(7)) = 0 Then
                Label_tujyo.Text = "出力しない"
            End If
            If CDbl(ItmRead(7)) = 1 Then
                Label_tujyo.Text = "出力する　"
            End If

            Text_kousinkbn.Text = Format(CInt(ItmRead(8)), "0")
            If CDbl(ItmRead(8)) = 0 Then
                Label_kousin.Text = "出力しない"
            End If
            If CDbl(ItmRead(8)) = 1 Then
                Label_kousin.Text = "出力する　"
            End If
        Else
            ' No row: the non-key boxes are cleared for fresh input, and Label_kamoku is left for
            ' Text_kamokucd_Leave to fill from 管理項目情報.
            Up_Md = CStr(0)
            Text_nyukinkbn.Text = ""
            Text_keiyakuiti.Text = ""

            Text_sinkikbn.Text = ""
            Text_tujyokbn.Text = ""
            Text_kousinkbn.Text = ""

            Label_nyukin.Text = ""
            Label_sinki.Text = ""
            Label_tujyo.Text = ""
            Label_kousin.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Builds and runs one SQL statement against 物件項目情報 for up_mode 1 (insert), 2 (update) or 3
    ''' (delete), stamping inserts and updates with the current date and time. It returns False
    ''' after showing a SYS999 message if the write helper fails, and True otherwise.
    ''' </summary>
    Private Function File_UP_Proc()
        Dim SQLCmd As String
        Dim Up_CNT As Integer
        Dim HMS As String
        Dim YMD As String

        Dim dtNow As DateTime

        SQLCmd = ""

        Up_CNT = 0

        '物件項目情報更新
        dtNow = Date.Now
        ' YMD is a four-digit year followed by two-digit month and day; HMS is two digits each for
        ' hour, minute and second, e.g. 9:05:03 gives 090503.
        YMD = Format(dtNow.Year(), "0000") & Format(dtNow.Month(), "00") & Format(dtNow.Day(), "00")
        HMS = Format(dtNow.Hour, "00") & Format(dtNow.Minute, "00") & Format(dtNow.Second, "00")

        If CDbl(up_mode) = 1 Then
            SQLCmd = ""
            SQLCmd = "INSERT INTO 物件項目情報( "
            '00
            SQLCmd = SQLCmd & "物件区分,"
            '01
            SQLCmd = SQLCmd & "貸付区分,"
            '02
            SQLCmd = SQLCmd & "管理項目CD,"
            '03
            SQLCmd = SQLCmd & "管理項目名,"
            '04
            SQLCmd = SQLCmd & "入金管理区分,"
            '05
            SQLCmd = SQLCmd & "表示位置,"
            '06
            SQLCmd = SQLCmd & "新規出力区分,"
            '07
            SQLCmd = SQLCmd & "通常出力区分,"
            '08
            SQLCmd = SQLCmd & "更新出力区分,"
            '09
            SQLCmd = SQLCmd & "ＵＰＤ日付,"
            '10
            SQLCmd = SQLCmd & "ＵＰＤ時間) "

            SQLCmd = SQLCmd & "VALUES("

            ' Values follow the column order 00 to 10 listed above; Val writes each box as a bare
            ' number, e.g. 000123 as 123.
            SQLCmd = SQLCmd & Val(Text_bukenkbn.Text) & ","
            SQLCmd = SQLCmd & Val(Text_kasitukekbn.Text) & ","

            SQLCmd = SQLCmd & Val(Text_kamokucd.Text) & ","

            ' The item name comes from the label, not a text box, and each single quote is doubled
            ' so it stays inside the SQL string literal.
            SQLCmd = SQLCmd & "'" & Replace(Label_kamoku.Text, "'", "''") & "',"
            SQLCmd = SQLCmd & Val(Text_nyukinkbn.Text) & ","
            SQLCmd = SQLCmd & Val(Text_keiyakuiti.Text) & ","
            SQLCmd = SQLCmd & Val(Text_sinkikbn.Text) & ","
            SQLCmd = SQLCmd & Val(Text_tujyokbn.Text) & ","
            SQLCmd = SQLCmd & Val(Text_kousinkbn.Text) & ","
            SQLCmd = SQLCmd & "'" & YMD & "',"
            SQLCmd = SQLCmd & "'" & HMS & "')"

            ' A False result from the write helper shows the error and ends the method, so no
            ' other branch runs.
            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, SQLCmd) = False Then
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(物件項目情報)")
                Return False
            End If
        End If

        ' An update never changes the key columns; they only pick the row in the WHERE clause, so
        ' changing a key takes a delete and an insert.
        If CDbl(up_mode) = 2 Then
            SQLCmd = ""
            SQLCmd = SQLCmd & "UPDATE 物件項目情報 SET "
            '03
            SQLCmd = SQLCmd & " 管理項目名 = '" & Replace(Label_kamoku.Text, "'", "''") & "', "
            '04
            SQLCmd = SQLCmd & " 入金管理区分 = " & Val(Text_nyukinkbn.Text) & ", "
            '05
            SQLCmd = SQLCmd & " 表示位置 = " & Val(Text_keiyakuiti.Text) & ", "
            '06
            SQLCmd = SQLCmd & " 新規出力区分 = " & Val(Text_sinkikbn.Text) & ", "
            '07
            SQLCmd = SQLCmd & " 通常出力区分 = " & Val(Text_tujyokbn.Text) & ", "
            '08
            SQLCmd = SQLCmd & " 更新出力区分 = " & Val(Text_kousinkbn.Text) & ", "

            '09
            SQLCmd = SQLCmd & " ＵＰＤ日付 = '" & YMD & "', "
            '10
            SQLCmd = SQLCmd & " ＵＰＤ時間 = '" & HMS & "' "
            '00
            SQLCmd = SQLCmd & " WHERE "
            SQLCmd = SQLCmd & " 物件区分 = " & Val(Text_bukenkbn.Text) & " AND "
            SQLCmd = SQLCmd & " 貸付区分 = " & Val(Text_kasitukekbn.Text) & " AND "
            SQLCmd = SQLCmd & " 管理項目CD = " & Val(Text_kamokucd.Text)

            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, SQLCmd) = False Then
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(物件項目情報)")
                Return False
            End If

        End If
        ' A delete picks its row by the same three key columns as an update.
        If CDbl(up_mode) = 3 Then
            SQLCmd = ""
            SQLCmd = "DELETE FROM 物件項目情報 WHERE "
            SQLCmd = SQLCmd & "物件区分 = " & Val(Text_bukenkbn.Text) & " AND "
            SQLCmd = SQLCmd & " 貸付区分 = " & Val(Text_kasitukekbn.Text) & " AND "
            SQLCmd = SQLCmd & " 管理項目CD = " & Val(Text_kamokucd.Text)

            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, SQLCmd) = False Then
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(物件項目情報)")
                Return False
            End If
        End If

        ' Reached when the write succeeded, and also when up_mode matched none of the three
        ' branches.
        Return True
End Function
End Class
