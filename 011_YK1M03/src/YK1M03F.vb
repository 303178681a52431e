' Maintains one owner-information row, key 1 of the オーナー基本情報 table, through a single Windows form.
' At load the form reads its settings through Iniset and calls Owner_tbl_read, which either fills
' the boxes from the stored row or fills them with defaults. It also records in Up_Md whether a
' row was found. Each box's Enter handler points the shared input helper (clsNomal or clsNum) at
' that box and shows a hint in Labe_Memo; its Leave handler fills in defaults, checks the value
' and moves focus. Dates are typed as a two-digit era year plus month and day, and become Western
' dates by adding Wareki_Sta_yy. Typing 1 in Text_kaku and leaving it checks every field again,
' then File_UP_Proc inserts or updates the row and Owner_tbl_read shows it again.
Option Explicit On
Imports System
Imports GarneNo
Public Class YK1M03F
    Dim SysErrRog As New ClassErrRog        'エラーログはすべての画面で使用
    Dim Iniset As New ClassIni             ''初期値設定
    '------------------------
    Dim clsNomal As New ClassChraTxt       '通常使用時
    Dim clsNum As New ClassNumTxt

    Dim claComb As New ClassComboTxt       'コンボボックス

    Dim MstRead As New ClassDbIndxMSTRead       'ＤＢ-ｲﾝﾃﾞｯｸｽ orgmst.dll  Read
    Dim MltRead As New ClassDbIndxMltRade
    Dim MstIO As New ClassDbIndxMSTKou          'ＤＢ-ｲﾝﾃﾞｯｸｽ orgmst.dll  ｲﾝｻｰﾄ、ｱｯﾌﾟﾃﾞｰﾄ、ﾃﾞﾘｰﾄ
    Dim MltIO As New ClassDbIndxMltKou


    Dim OrgFormat As New ClassFormat
    ''' <summary>
    ''' Shows messages by code (SYS032, SYS999), with optional extra text.
    ''' </summary>
    Dim OrgMsgBox As New ClassMsgBox
    ''' <summary>
    ''' Used both for the status-bar clock and for yymmddChkFuc, which checks every year/month/day
    ''' triple before it is accepted.
    ''' </summary>
    Dim DspYMDHMS As New ClassDspDateTime       'システム時間表示
  

    Dim DspGridSet As New ClassOrgGridSet


    ''INI_FILE      :COMMON.INI
    ''　　DB_CAT     :ＤＢ区分（LOCAL,LAN,WAN)
    ''　　DB_SET     :ＤＢ設定（LOCAL,LAN,WAN)
    ''　　WAREKI     :和暦　　"H"　平成　なら”H”　を設定する
    ''　　Wareki_Sta_yy :*****日付（西暦）=年号(和暦)+Wareki_Sta_yyとなる。
    Dim DB_KBN As String
    ''' <summary>
    ''' DB_KBN and DB_SET are read once in YK1M03F_Load and passed unchanged to every database read
    ''' and write in this form.
    ''' </summary>
    Dim DB_SET As String
    Dim INI_FILE As String = "COMMON.INI"      ''表示器等の環境

    ''個々のプログラムで、取得して使用する情報
    Dim PG_ID As String = "YK1M03"          'ﾌﾟﾛｸﾞﾗﾑＩＤ、タイトル表示に使用
    Dim PG_NAME As String = "オーナー情報メンテナンス処理"    'プログラム名、タイトル表示に使用

    ''' <summary>
    ''' Holds "1" when Owner_tbl_read found the row and "0" when it did not; Text_kaku_Leave turns
    ''' this into up_mode, which chooses between update and insert.
    ''' </summary>
    Dim Up_Md As String       '異常時メッセージ出力用
    ''' <summary>
    ''' Write mode used by File_UP_Proc: 0 means nothing to write, 1 means INSERT and 2 means
    ''' UPDATE. It is reset to 0 each time Text_kaku is left.
    ''' </summary>
    Dim up_mode As String
    Dim Wareki_NM As String     '和暦名
    ''' <summary>
    ''' Offset between a Western year and the era year: Western year = era year + Wareki_Sta_yy.
    ''' With an offset of 2000, era year 24 becomes 2024, and 2024 becomes 24 again when shown.
    ''' </summary>
    Dim Wareki_Sta_yy As Integer '西暦-和暦　
    ''' <summary>
    ''' Era label for the status bar, such as the era name followed by "24", built once at load.
    ''' </summary>
    Dim WK_Dsp_AREA As String
    ''' <summary>
    ''' Captured once, when the form object is created, so the default era year and the status-bar
    ''' era year do not change while the form stays open.
    ''' </summary>
    Dim Sys_date As DateTime = DateTime.Now
    ''' <summary>
    ''' Current year as an era number; Owner_tbl_read uses it for the defaults when no row exists.
    ''' </summary>
    Dim Wk_Sys_yy As Integer
    Dim Kei_Seiyy As Integer

    Dim Owner_Key As Integer = "000001"
    ''' <summary>
    ''' Set to "ON" by the Up key in Text_LOCK or Text_HIWARIUMU and cleared by any other key there;
    ''' while it is "ON", those two boxes' Leave handlers return without filling defaults or
    ''' checking values.
    ''' </summary>
    Dim Key_Up_Sw As String
    ''' <summary>
    ''' Form-level key handling, seen before the focused control because Load sets KeyPreview. Enter
    ''' and Down move to the next control in tab order and Up moves to the previous one; Shift
    ''' reverses the direction and Ctrl turns all three off. Escape ends the whole application
    ''' whichever control has focus.
    ''' </summary>
    Private Sub YK1M03F_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Navigation keys are left alone while the DataGridViewEX1 control is active, so the grid
        ' can use them itself.
        If Not Me.ActiveControl.Name = "DataGridViewEX1" Then
            If e.KeyCode = Keys.Enter And Not e.Control Then
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.Down And Not e.Control Then
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.Up And Not e.Control Then
                ' The direction argument is e.Shift, not Not e.Shift, so plain Up moves backward
                ' and Shift+Up moves forward.
                Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If
        End If

        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If

    End Sub
    ''' <summary>
    ''' Marks the carriage return from Enter as handled so it is not passed on as a typed character;
    ''' the focus move itself happens in YK1M03F_KeyDown.
    ''' </summary>
    Private Sub YK1M03F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Startup: reads four settings, exits the application if any of them is empty (or zero, for
    ''' the year offset), sets the title and the era labels, then loads the owner row or the
    ''' defaults.
    ''' </summary>
    Private Sub YK1M03F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Required so YK1M03F_KeyDown and YK1M03F_KeyPress receive keys before the text boxes do.
        Me.KeyPreview = True              'キープレビュー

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
        ' Val yields 0 for non-numeric text, so a missing or non-numeric offset is caught by the
        ' zero check below and ends the application.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If

        ' Example with the year 2024 and an offset of 2000: 2024 - 2000 = 24, which the next line
        ' formats as the era name followed by "24"; a result of 5 would become "05".
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")

        Me.Text = PG_ID & "[" & PG_NAME & "] "     ' ﾀｲﾄﾙ設定　ﾌﾟﾛｸﾞﾗﾑＩＤとﾌﾟﾛｸﾞﾗﾑ名を設定

        ' Same era-year arithmetic as WK_Dsp_AREA, kept as an Integer for the defaults in
        ' Owner_tbl_read.
        Wk_Sys_yy = Sys_date.Year - Wareki_Sta_yy
        Label_NENDO.Text = Wareki_NM
        Label_KIKANFR.Text = Wareki_NM
        Label_KIKANTO.Text = Wareki_NM
        Label_LOCK_WAREKI.Text = Wareki_NM


        ' Must run after the offset and the DB settings are set, because the read and the era
        ' conversion both depend on them.
        Owner_tbl_read()

    End Sub
    ''' <summary>
    ''' Drops the first four characters of the clock text from DspYMDHMS.DspDateTimeFuc and puts the
    ''' era label from load in their place; the spaces pad the status-bar text.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc(), 5, 100) & "     "
    End Sub


    ''' <summary>
    ''' The Enter handlers below follow one pattern: point the shared helper at the box, set its
    ''' length and numeric options, and put a usage hint in Labe_Memo. Changing a field's maximum
    ''' length means changing it here, not in the designer.
    ''' </summary>
    Private Sub Text_Owner_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Owner.Enter
        With clsNomal
            .SetText(Text_Owner)
            .MaxLen = 10
            .UseSetFocus = True
        End With

        ' The full-width text at the right of the hint reads "Esc: exit", matching
        ' YK1M03F_KeyDown.
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' The owner name is required: leaving it empty sends focus straight back.
    ''' </summary>
    Private Sub Text_Owner_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Owner.Leave
        If Text_Owner.Text = "" Then
            Text_Owner.Focus()
            Exit Sub
        End If

        ' A non-empty name is passed through OrgFormat.StrHanZenFunc with a length of 10, the same
        ' as the MaxLen set on entry.
        Text_Owner.Text = OrgFormat.StrHanZenFunc(Text_Owner.Text, 10)
    End Sub

    Private Sub Text_YUNO1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YUNO1.Enter

        With clsNum
            .SetText(Text_YUNO1)
            .Comma = False
            .MaxLen = 3
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' A blank first part of the postal code becomes "000" and a blank second part becomes "0000",
    ''' so WK_YUNO in File_UP_Proc is always 7 characters. Owner_tbl_read later splits the stored
    ''' value at character 3 and character 4.
    ''' </summary>
    Private Sub Text_YUNO1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YUNO1.Leave
        If Text_YUNO1.Text = "" Then
            Text_YUNO1.Text = "000"
            Exit Sub
        End If

    End Sub



    Private Sub Text_YUNO2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YUNO2.Enter

        With clsNum
            .SetText(Text_YUNO2)
            .Comma = False
            .MaxLen = 4
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Same defaulting as Text_YUNO1_Leave, for the four-digit part.
    ''' </summary>
    Private Sub Text_YUNO2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YUNO2.Leave

        If Text_YUNO2.Text = "" Then
            Text_YUNO2.Text = "0000"
            Exit Sub
        End If


    End Sub
    Private Sub Text_JYUSYO1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_JYUSYO1.Enter
        With clsNomal
            .SetText(Text_JYUSYO1)
            .MaxLen = 30
            .UseSetFocus = True
        End With

        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    Private Sub Text_JYUSYO1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_JYUSYO1.Leave
    End Sub
    Private Sub Text_JYUSYO2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_JYUSYO2.Enter
        With clsNomal
            .SetText(Text_JYUSYO2)
            .MaxLen = 30
            .UseSetFocus = True
        End With

        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Leaving the second address line checks the first line, not this one, and sends focus back to
    ''' the first line while it is empty; the second line may stay blank.
    ''' </summary>
    Private Sub Text_JYUSYO2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_JYUSYO2.Leave

        If Text_JYUSYO1.Text = "" Then
            Text_JYUSYO1.Focus()
            Exit Sub
        End If

    End Sub
    Private Sub Text_TEL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_TEL.Enter
        With clsNomal
            .SetText(Text_TEL)
            .MaxLen = 20
            .UseSetFocus = True
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' The phone number is passed through OrgFormat.StrZenHanFunc with a length of 20 each time the
    ''' box is left, even when it is empty.
    ''' </summary>
    Private Sub Text_TEL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_TEL.Leave
        Text_TEL.Text = OrgFormat.StrZenHanFunc(Text_TEL.Text, 20)
    End Sub

    Private Sub Text_JIGYOKBN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_JIGYOKBN.Enter

        With clsNum
            .SetText(Text_JIGYOKBN)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "１：個人　２：法人                                                         Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Business type: blank becomes 1. The text is compared numerically with 1 (個人, individual) and
    ''' 2 (法人, corporation); any other digit leaves Labe_JIGYO unchanged.
    ''' </summary>
    Private Sub Text_JIGYOKBN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_JIGYOKBN.Leave

        If Text_JIGYOKBN.Text = "" Then
            Text_JIGYOKBN.Text = 1
        End If

        If Text_JIGYOKBN.Text = 1 Then
            Labe_JIGYO.Text = "個人"

        End If

        If Text_JIGYOKBN.Text = 2 Then
            Labe_JIGYO.Text = "法人"

        End If

    End Sub

    Private Sub Text_NENDO_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_NENDO.Enter

        With clsNum
            .SetText(Text_NENDO)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Fiscal year as an era year: blank, "00" and "01" are all raised to "02".
    ''' </summary>
    Private Sub Text_NENDO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_NENDO.Leave

        If Text_NENDO.Text = "" Or Text_NENDO.Text = "00" Or Text_NENDO.Text = "01" Then
            Text_NENDO.Text = "02"
        End If
        ' The fiscal year is copied into the start year of the period, so changing the fiscal year
        ' resets the period's start year.
        Text_KIKAN_FRYY.Text = Text_NENDO.Text

    End Sub
    Private Sub Text_KIKAN_FRYY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KIKAN_FRYY.Enter

        With clsNum
            .SetText(Text_KIKAN_FRYY)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Same raising to "02" as Text_NENDO_Leave, for the start year of the period.
    ''' </summary>
    Private Sub Text_KIKAN_FRYY_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KIKAN_FRYY.Leave

        If Text_KIKAN_FRYY.Text = "" Or Text_KIKAN_FRYY.Text = "00" Or Text_KIKAN_FRYY.Text = "01" Then
            Text_KIKAN_FRYY.Text = "02"
        End If

    End Sub
    Private Sub Text_KIKAN_FRMM_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KIKAN_FRMM.Enter
        With clsNum
            .SetText(Text_KIKAN_FRMM)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' A blank month becomes "01", so the non-empty test below always passes and only the 1 to 12
    ''' range check can reject the value.
    ''' </summary>
    Private Sub Text_KIKAN_FRMM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KIKAN_FRMM.Leave

        If Text_KIKAN_FRMM.Text = "" Then
            Text_KIKAN_FRMM.Text = "01"

        End If
        If Text_KIKAN_FRMM.Text <> "" Then
            ' The month is compared as a number, so "4" and "04" both pass.
            If Val(Text_KIKAN_FRMM.Text) < 1 Or Val(Text_KIKAN_FRMM.Text) > 12 Then
                Text_KIKAN_FRMM.Text = ""
                Text_KIKAN_FRMM.Focus()
            End If
        End If


    End Sub
    Private Sub Text_KIKAN_FRDD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KIKAN_FRDD.Enter

        With clsNum
            .SetText(Text_KIKAN_FRDD)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Checks the period's start date and, when input lock is on, derives the lock date as the day
    ''' before the start date. Example: a start of era 24/04/01 gives a lock date of 24/03/31, and a
    ''' start of 24/01/01 gives 23/12/31.
    ''' </summary>
    Private Sub Text_KIKAN_FRDD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KIKAN_FRDD.Leave

        Dim WK_KIKAN_FR As String = ""
        Dim WK_DATA As String = ""

        Dim WK_Int As Integer
        Dim WK_KIKAN_FROM As String
        Dim WK_KIKAN_TO As String

        Dim WK_KEI_STAFR As String = ""
        Dim WK_KEI_ENDTO As String = ""
        Dim WK_LOCK_DATE As String = ""
        Dim WK_Kei_Seiyy As Double
        Dim WK_Kei_Syo As Integer


        ' A blank day becomes "01", so the check block below always runs.
        If Text_KIKAN_FRDD.Text = "" Then
            Text_KIKAN_FRDD.Text = "01"
        End If
        If Text_KIKAN_FRDD.Text <> "" Then

            If Text_KIKAN_FRYY.Text = "" Then
                Text_KIKAN_FRYY.Focus()
                Exit Sub
            End If
            If Text_KIKAN_FRMM.Text = "" Then
                Text_KIKAN_FRMM.Focus()
                Exit Sub
            End If
            ' Turns the era year into a Western year for yymmddChkFuc; for example, "24" with an
            ' offset of 2000 gives "2024".
            WK_KIKAN_FR = CInt(Text_KIKAN_FRYY.Text) + Wareki_Sta_yy

            ' An invalid date (for example 02/30) clears only the day and keeps focus on it, so
            ' the year and month the user typed are kept.
            If DspYMDHMS.yymmddChkFuc(WK_KIKAN_FR, Text_KIKAN_FRMM.Text, Text_KIKAN_FRDD.Text, "Y") = False Then
                Text_KIKAN_FRDD.Text = ""
                Text_KIKAN_FRDD.Focus()
                Exit Sub
            End If

        End If
        WK_Int = Format(CInt(WK_KIKAN_FR), "0000") & Format(CInt(Text_KIKAN_FRMM.Text), "00") & Format(CInt(Text_KIKAN_FRDD.Text), "00")

        ' The lock date is only derived when Text_LOCK is 1; any other value zeroes the three lock
        ' boxes in the Else branch at the end.
        If CDbl(Text_LOCK.Text) = 1 Then
            ' From day 2 onward the lock date is the same month, one day earlier. The day is
            ' written without zero padding, so a start on day 2 gives a lock day of "1".
            If CDbl(Text_KIKAN_FRDD.Text) > 1 Then
                Text_LOCK_YY.Text = CDbl(WK_KIKAN_FR) - Wareki_Sta_yy
                Text_LOCK_MM.Text = Text_KIKAN_FRMM.Text
                Text_LOCK_DD.Text = CDbl(Text_KIKAN_FRDD.Text) - 1
            Else
                ' Starting on 1 January moves the lock date to 31 December of the previous era
                ' year.
                If CDbl(Text_KIKAN_FRMM.Text) = 1 Then
                    Text_LOCK_YY.Text = CDbl(WK_KIKAN_FR) - Wareki_Sta_yy - 1
                    Text_LOCK_MM.Text = "12"
                    Text_LOCK_DD.Text = "31"

                Else
                    ' Starting on day 1 of any other month moves the lock date to the last day of
                    ' the previous month in the same year, worked out from the month number below.
                    Text_LOCK_YY.Text = CDbl(WK_KIKAN_FR) - Wareki_Sta_yy
                    Text_LOCK_MM.Text = CDbl(Text_KIKAN_FRMM.Text) - 1
                    If CDbl(Text_LOCK_MM.Text) = 1 Or CDbl(Text_LOCK_MM.Text) = 3 Or CDbl(Text_LOCK_MM.Text) = 5 Or CDbl(Text_LOCK_MM.Text) = 7 Or CDbl(Text_LOCK_MM.Text) = 8 Or CDbl(Text_LOCK_MM.Text) = 10 Then
                        Text_LOCK_DD.Text = "31"

                    ElseIf CDbl(Text_LOCK_MM.Text) = 4 Or CDbl(Text_LOCK_MM.Text) = 6 Or CDbl(Text_LOCK_MM.Text) = 9 Or CDbl(Text_LOCK_MM.Text) = 11 Then
                        Text_LOCK_DD.Text = "30"
                    Else
                        ' February: the length depends only on whether the Western start year
                        ' divides by 4. For example, 2024 Mod 4 = 0 gives "29" and 2023 gives
                        ' "28".
                        Dim MOM As Integer
                        MOM = CDbl(WK_KIKAN_FR) Mod 4
                        If MOM = 0 Then
                            Text_LOCK_DD.Text = "29"

                        Else
                            Text_LOCK_DD.Text = "28"

                        End If
                    End If

                End If
            End If
        Else
            ' With lock off, the lock date is kept as "00" for each part, which is what
            ' Text_kaku_Leave expects when it checks the lock-off case.
            Text_LOCK_YY.Text = "00"
            Text_LOCK_MM.Text = "00"
            Text_LOCK_DD.Text = "00"
        End If
    End Sub
    Private Sub Text_KIKAN_TOYY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KIKAN_TOYY.Enter
        With clsNum
            .SetText(Text_KIKAN_TOYY)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Same raising to "02" as the other era-year boxes, for the end year of the period.
    ''' </summary>
    Private Sub Text_KIKAN_TOYY_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KIKAN_TOYY.Leave

        If Text_KIKAN_TOYY.Text = "" Or Text_KIKAN_TOYY.Text = "00" Or Text_KIKAN_TOYY.Text = "01" Then
            Text_KIKAN_TOYY.Text = "02"
        End If

    End Sub

    Private Sub Text_KIKAN_TOmm_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KIKAN_TOMM.Enter
        With clsNum
            .SetText(Text_KIKAN_TOMM)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Same defaulting and 1 to 12 check as Text_KIKAN_FRMM_Leave, for the end month.
    ''' </summary>
    Private Sub Text_KIKAN_TOmm_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KIKAN_TOMM.Leave

        If Text_KIKAN_TOMM.Text = "" Then
            Text_KIKAN_TOMM.Text = "01"

        End If
        If Text_KIKAN_TOMM.Text <> "" Then
            If Val(Text_KIKAN_TOMM.Text) < 1 Or Val(Text_KIKAN_TOMM.Text) > 12 Then
                Text_KIKAN_TOMM.Text = ""
                Text_KIKAN_TOMM.Focus()
            End If
        End If


    End Sub
    Private Sub Text_KIKAN_TODD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KIKAN_TODD.Enter
        With clsNum
            .SetText(Text_KIKAN_TODD)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Checks the period's end date and makes sure it is not earlier than the start date. Any empty
    ''' start or end part sends focus to that part first.
    ''' </summary>
    Private Sub Text_KIKAN_TODD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KIKAN_TODD.Leave

        Dim WK_KIKAN_TO As String = ""
        Dim WK_KIKAN_From As String = ""
        Dim WK_KEI_ENDTO As String = ""
        Dim WK_KEI_STAFrom As String = ""
        Dim WK_DATA As String = ""
        Dim WK_Int1 As String
        Dim WK_Int2 As String
        Dim WK_KIKAN_FRO As String
        Dim WK_KIKAN_TOO As String

        If Text_KIKAN_TODD.Text = "" Then
            Text_KIKAN_TODD.Text = "01"
        End If
        If Text_KIKAN_TODD.Text <> "" Then
            If Text_KIKAN_TOYY.Text = "" Then
                Text_KIKAN_TOYY.Focus()
                Exit Sub
            End If
            If Text_KIKAN_TOMM.Text = "" Then
                Text_KIKAN_TOMM.Focus()
                Exit Sub
            End If

            If Text_KIKAN_FRYY.Text = "" Then
                Text_KIKAN_FRYY.Focus()
                Exit Sub
            End If
            If Text_KIKAN_FRMM.Text = "" Then
                Text_KIKAN_FRMM.Focus()
                Exit Sub
            End If
            If Text_KIKAN_FRDD.Text = "" Then
                Text_KIKAN_FRDD.Focus()
                Exit Sub
            End If

            ' The end year is converted the same way as the start year, so both can be compared as
            ' Western dates.
            WK_KIKAN_TO = CInt(Text_KIKAN_TOYY.Text) + Wareki_Sta_yy

            If DspYMDHMS.yymmddChkFuc(WK_KIKAN_TO, Text_KIKAN_TOMM.Text, Text_KIKAN_TODD.Text, "Y") = False Then
                Text_KIKAN_TODD.Text = ""
                Text_KIKAN_TODD.Focus()
                Exit Sub
            End If

            ' Both dates are built as fixed-width yyyymmdd strings, so comparing the strings gives
            ' date order. For example, "20240331" < "20240401" means the end comes before the
            ' start.
            WK_Int1 = Format(CInt(WK_KIKAN_TO), "0000") & Format(CInt(Text_KIKAN_TOMM.Text), "00") & Format(CInt(Text_KIKAN_TODD.Text), "00")

            WK_KIKAN_From = CInt(Text_KIKAN_FRYY.Text) + Wareki_Sta_yy
            WK_Int2 = Format(CInt(WK_KIKAN_From), "0000") & Format(CInt(Text_KIKAN_FRMM.Text), "00") & Format(CInt(Text_KIKAN_FRDD.Text), "00")

            ' An end date earlier than the start date raises message SYS032, then clears the end
            ' day and keeps focus on it; an end date equal to the start date is accepted.
            If WK_Int1 < WK_Int2 Then
                OrgMsgBox.MsgBoxSetFunc("SYS032", "")
                Text_KIKAN_TODD.Text = ""
                Text_KIKAN_TODD.Focus()
                Exit Sub
            End If

        End If
    End Sub

    Private Sub Text_LOCK_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_LOCK.Enter
        With clsNum
            .SetText(Text_LOCK)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "０：しない　　１：する                                                     Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Up in the lock box jumps back to the start year of the period and sets Key_Up_Sw, so
    ''' Text_LOCK_Leave skips its defaults during that move.
    ''' </summary>
    Private Sub text_LOCK_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_LOCK.KeyDown

        Key_Up_Sw = ""
        If e.KeyCode = Keys.Up Then
            Key_Up_Sw = "ON"
            Text_KIKAN_FRYY.Focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Lock flag: blank becomes "1". Value 0 zeroes the lock date and jumps past the lock-date
    ''' boxes to Text_HIWARIUMU; value 1 only updates the label.
    ''' </summary>
    Private Sub Text_LOCK_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_LOCK.Leave
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If
        If Text_LOCK.Text = "" Then
            Text_LOCK.Text = "1"
        End If
        ' CDbl needs a number here; the blank case was already turned into "1" above.
        If CDbl(Text_LOCK.Text) = 0 Then
            Label_LOCK.Text = "しない"
            Text_LOCK_YY.Text = "00"
            Text_LOCK_MM.Text = "00"
            Text_LOCK_DD.Text = "00"
            Text_HIWARIUMU.Focus()
            Exit Sub
        End If

        If CDbl(Text_LOCK.Text) = 1 Then
            Label_LOCK.Text = "する"

        End If


    End Sub

    Private Sub Text_LOCK_YY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_LOCK_YY.Enter
        With clsNum
            .SetText(Text_LOCK_YY)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' The lock-date boxes do nothing while lock is 0, so the "00" values set by Text_LOCK_Leave
    ''' are kept.
    ''' </summary>
    Private Sub Text_LOCK_YY_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_LOCK_YY.Leave

        If CDbl(Text_LOCK.Text) = 0 Then
            Exit Sub
        End If
        If Text_LOCK_YY.Text = "" Then
            Text_LOCK_YY.Text = "00"
        End If

    End Sub
    Private Sub Text_LOCK_MM_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_LOCK_MM.Enter
        With clsNum
            .SetText(Text_LOCK_MM)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' A blank month becomes "00", which then fails the 1 to 12 check, so a lock month can never be
    ''' left blank or zero while lock is on.
    ''' </summary>
    Private Sub Text_LOCK_MM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_LOCK_MM.Leave
        If CDbl(Text_LOCK.Text) = 0 Then
            Exit Sub
        End If

        If Text_LOCK_MM.Text = "" Then
            Text_LOCK_MM.Text = "00"

        End If
        If Text_LOCK_MM.Text <> "" Then
            If Val(Text_LOCK_MM.Text) < 1 Or Val(Text_LOCK_MM.Text) > 12 Then
                Text_LOCK_MM.Text = ""
                Text_LOCK_MM.Focus()
            End If
        End If


    End Sub
    Private Sub Text_LOCK_DD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_LOCK_DD.Enter
        With clsNum
            .SetText(Text_LOCK_DD)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' Checks the lock date and requires it to fall strictly before the start of the period.
    ''' </summary>
    Private Sub Text_LOCK_DD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_LOCK_DD.Leave

        If CDbl(Text_LOCK.Text) = 0 Then
            Exit Sub
        End If


        ' A blank day becomes "00", which yymmddChkFuc is then asked to accept as a day.
        If Text_LOCK_DD.Text = "" Then
            Text_LOCK_DD.Text = "00"

        End If

        Dim WK_LOCK As String = ""
        Dim WK_DATA As String = ""
        Dim WK_KIKAN_TO As String = ""

        If Text_LOCK_DD.Text <> "" Then

            If Text_LOCK_YY.Text = "" Then
                Text_LOCK_YY.Focus()
                Exit Sub
            End If
            If Text_LOCK_MM.Text = "" Then
                Text_LOCK_MM.Focus()
                Exit Sub
            End If
            ' The lock year is converted to a Western year only for the validity check; the order
            ' check below compares era values.
            WK_KIKAN_TO = CInt(Text_LOCK_YY.Text) + Wareki_Sta_yy

            If DspYMDHMS.yymmddChkFuc(WK_KIKAN_TO, Text_LOCK_MM.Text, Text_LOCK_DD.Text, "Y") = False Then
                Text_LOCK_DD.Text = ""
                Text_LOCK_DD.Focus()
                Exit Sub
            End If

        End If

        If CDbl(Text_LOCK.Text) = 1 Then
            Dim WK_HASI, WK_HOSI As String
            WK_HASI = ""
            WK_HOSI = ""
            ' Both dates are compared as six-digit era yymmdd strings. For example, a lock date of
            ' "240331" against a period start of "240401" passes; a lock date equal to or after
            ' the start sends focus back to the lock year.
            WK_HASI = Format(CInt(Text_KIKAN_FRYY.Text), "00") & Format(CInt(Text_KIKAN_FRMM.Text), "00") & Format(CInt(Text_KIKAN_FRDD.Text), "00")
            WK_HOSI = Format(CInt(Text_LOCK_YY.Text), "00") & Format(CInt(Text_LOCK_MM.Text), "00") & Format(CInt(Text_LOCK_DD.Text), "00")

            If WK_HOSI < WK_HASI Then
            Else
                Text_LOCK_YY.Focus()
                Exit Sub
            End If

        End If
    End Sub

    Private Sub Text_HIWARIUMU_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HIWARIUMU.Enter

        With clsNum
            .SetText(Text_HIWARIUMU)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With

        Labe_Memo.Text = "０：無し　　１：有り                                                       Ｅｓｃ：終了"

    End Sub
    Private Sub text_HIWARIUMU_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_HIWARIUMU.KeyDown

        Key_Up_Sw = ""
        If e.KeyCode = Keys.Up Then
            Key_Up_Sw = "ON"
            Text_LOCK.Focus()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Daily-proration flag: blank becomes "1". Value 0 clears the calculation type and the fixed
    ''' number of days and jumps to Text_kaku.
    ''' </summary>
    Private Sub Text_HIWARIUMU_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HIWARIUMU.Leave
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If
        If Text_HIWARIUMU.Text = "" Then
            Text_HIWARIUMU.Text = "1"
        End If

        If CDbl(Text_HIWARIUMU.Text) = 0 Then
            Label_HIWARIUMU.Text = "無し"
            Text_HIWARIKEISAN.Text = ""
            Label_HIWARIKEISAN.Text = ""
            Text_HIWARIKOTEI.Text = ""
            Text_kaku.Focus()
            Exit Sub
        End If

        If CDbl(Text_HIWARIUMU.Text) = 1 Then
            Label_HIWARIUMU.Text = "有り"
        End If

    End Sub
    Private Sub Text_HIWARIKEISAN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HIWARIKEISAN.Enter
        With clsNum
            .SetText(Text_HIWARIKEISAN)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "０：固定　　１：月末                                                       Ｅｓｃ：終了"


    End Sub
    ''' <summary>
    ''' Calculation type, used only when proration is on: blank becomes "0" (固定, fixed). Value 1
    ''' (月末, month end) clears the fixed number of days and jumps to Text_kaku, because a fixed
    ''' number of days is only kept for type 0.
    ''' </summary>
    Private Sub Text_HIWARIKEISAN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HIWARIKEISAN.Leave

        If CDbl(Text_HIWARIUMU.Text) = 0 Then
            Exit Sub
        End If

        If CDbl(Text_HIWARIUMU.Text) = 1 Then
            If Text_HIWARIKEISAN.Text = "" Then
                Text_HIWARIKEISAN.Text = "0"
            End If

            If CDbl(Text_HIWARIKEISAN.Text) = 1 Then
                Label_HIWARIKEISAN.Text = "月末"
                Text_HIWARIKOTEI.Text = ""
                Text_kaku.Focus()
                Exit Sub
            End If

            If CDbl(Text_HIWARIKEISAN.Text) = 0 Then
                Label_HIWARIKEISAN.Text = "固定"
            End If
        Else
            Text_HIWARIKEISAN.Text = ""
            Label_HIWARIKEISAN.Text = ""
        End If
    End Sub


    Private Sub Text_HIWARIKOTEI_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HIWARIKOTEI.Enter
        With clsNum
            .SetText(Text_HIWARIKOTEI)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With

        Labe_Memo.Text = "３０日　又は　３１日                                                       Ｅｓｃ：終了"


    End Sub
    ''' <summary>
    ''' The fixed number of days is needed only when proration is 1 and the type is 0. Blank becomes
    ''' "30", and any value other than 30 or 31 keeps focus here; in every other case the box is
    ''' cleared.
    ''' </summary>
    Private Sub Text_HIWARIKOTEI_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HIWARIKOTEI.Leave
        If CDbl(Text_HIWARIUMU.Text) = 0 Then
            Exit Sub
        End If
        If CDbl(Text_HIWARIUMU.Text) = 1 Then

            If CDbl(Text_HIWARIKEISAN.Text) = 0 Then
                If Text_HIWARIKOTEI.Text = "" Then
                    Text_HIWARIKOTEI.Text = "30"
                End If
                If CDbl(Text_HIWARIKOTEI.Text) <> 30 Then
                    If CDbl(Text_HIWARIKOTEI.Text) <> 31 Then
                        Text_HIWARIKOTEI.Focus()
                        Exit Sub
                    End If
                End If
            Else
                Text_HIWARIKOTEI.Text = ""
            End If
        Else
            Text_HIWARIKOTEI.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' The confirm box reacts to 1 only: Text_kaku_Leave writes the record when it holds 1 and does
    ''' nothing when it is blank.
    ''' </summary>
    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter

        With clsNum
            .SetText(Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With

        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：出力                                                       Ｅｓｃ：終了"
        ' Cleared on every entry so a "1" left over from an earlier pass cannot start a second
        ' write.
        Text_kaku.Text = ""

    End Sub
    ''' <summary>
    ''' Up clears the confirm digit first, so the Leave that follows sees a blank and returns
    ''' without saving.
    ''' </summary>
    Private Sub text_kaku_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_kaku.KeyDown
        If e.KeyCode = Keys.Up Then
            Text_kaku.Text = ""
            Text_HIWARIUMU.Focus()
            Exit Sub

        End If

    End Sub
    ''' <summary>
    ''' Save path. It checks every field again (required text, the period dates and their order,
    ''' lock consistency, proration consistency), picks insert or update, writes the row, then
    ''' reloads it. Any failed check moves focus to the field concerned and writes nothing.
    ''' </summary>
    Private Sub Text_kaku_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Leave

        ' up_mode is a String, so this stores "0"; it only becomes 1 or 2 below when the confirm
        ' digit is 1.
        up_mode = 0
        ' Leaving the confirm box blank, for example after Up or Tab, skips all checks and saving.
        If Text_kaku.Text = "" Then
            Exit Sub
        End If
        If Text_Owner.Text = "" Then
            Text_Owner.Focus()
            Exit Sub
        End If

        If Text_JYUSYO1.Text = "" Then
            Text_JYUSYO1.Focus()
            Exit Sub
        End If
        If Text_JIGYOKBN.Text = "" Then
            Text_JIGYOKBN.Focus()
            Exit Sub
        End If
        If Text_NENDO.Text = "" Then
            Text_NENDO.Focus()
            Exit Sub
        End If

        Dim WK_KEI_STAFrom As String = ""
        Dim WK_KEI_ENDTO As String = ""
        Dim WK_KIKAN_From As String = ""
        Dim WK_KIKAN_TO As String = ""
        Dim WK_DATA As String = ""
        Dim WK_Int1 As String
        Dim WK_Int2 As String
        Dim WK_KIKAN_FRO As String
        Dim WK_KIKAN_TOO As String

        Dim WK_LOCK As String = ""

        ' The start-date check only runs when a start day is present; it re-runs the same check as
        ' Text_KIKAN_FRDD_Leave because the user can reach this box without passing through every
        ' field.
        If Text_KIKAN_FRDD.Text <> "" Then
            If Text_KIKAN_FRYY.Text = "" Then
                Text_KIKAN_FRYY.Focus()
                Exit Sub
            End If
            If Text_KIKAN_FRMM.Text = "" Then
                Text_KIKAN_FRMM.Focus()
                Exit Sub
            End If

            WK_KIKAN_From = CInt(Text_KIKAN_FRYY.Text) + Wareki_Sta_yy

            If DspYMDHMS.yymmddChkFuc(WK_KIKAN_From, Text_KIKAN_FRMM.Text, Text_KIKAN_FRDD.Text, "Y") = False Then
                Text_KIKAN_FRDD.Text = ""
                Text_KIKAN_FRDD.Focus()
                Exit Sub
            End If

        End If

        ' Cleared so the values built below are not mixed up with those used in the start-date
        ' check.
        WK_KIKAN_TO = ""
        WK_KIKAN_From = ""

        If Text_KIKAN_TODD.Text <> "" Then
            If Text_KIKAN_TOYY.Text = "" Then
                Text_KIKAN_TOYY.Focus()
                Exit Sub
            End If
            If Text_KIKAN_TOMM.Text = "" Then
                Text_KIKAN_TOMM.Focus()
                Exit Sub
            End If

        End If

        ' Unlike the start date, the end date is always converted and checked, even when its day
        ' is empty.
        WK_KIKAN_TO = CInt(Text_KIKAN_TOYY.Text) + Wareki_Sta_yy

        If DspYMDHMS.yymmddChkFuc(WK_KIKAN_TO, Text_KIKAN_TOMM.Text, Text_KIKAN_TODD.Text, "Y") = False Then
            Text_KIKAN_TODD.Text = ""
            Text_KIKAN_TODD.Focus()
            Exit Sub
        End If

        ' WK_Int2 (period start as yyyymmdd) is kept after this check and reused below as the
        ' upper bound for the lock date.
        WK_Int1 = Format(CInt(WK_KIKAN_TO), "0000") & Format(CInt(Text_KIKAN_TOMM.Text), "00") & Format(CInt(Text_KIKAN_TODD.Text), "00")

        WK_KIKAN_From = CInt(Text_KIKAN_FRYY.Text) + Wareki_Sta_yy
        WK_Int2 = Format(CInt(WK_KIKAN_From), "0000") & Format(CInt(Text_KIKAN_FRMM.Text), "00") & Format(CInt(Text_KIKAN_FRDD.Text), "00")

        If WK_Int1 < WK_Int2 Then
            OrgMsgBox.MsgBoxSetFunc("SYS032", "")
            Text_KIKAN_TODD.Text = ""
            Text_KIKAN_TODD.Focus()
            Exit Sub
        End If

        '■Lockしない場合のエラー
        If Text_LOCK.Text = "0" Then
            ' With lock off, each lock part must be exactly "00", as set by Text_LOCK_Leave or
            ' Text_KIKAN_FRDD_Leave.
            If Text_LOCK_YY.Text <> "00" Then
                Text_LOCK_YY.Focus()
                Exit Sub
            End If
            If Text_LOCK_MM.Text <> "00" Then
                Text_LOCK_MM.Focus()
                Exit Sub
            End If
            If Text_LOCK_DD.Text <> "00" Then
                Text_LOCK_DD.Focus()
                Exit Sub
            End If
        End If

        '■Lockする場合のエラー
        If Text_LOCK.Text = "1" Then
            ' With lock on, all three lock parts are required and must form a valid date.
            If Text_LOCK_YY.Text = "" Then
                Text_LOCK_YY.Focus()
                Exit Sub
            End If
            If Text_LOCK_MM.Text = "" Then
                Text_LOCK_MM.Focus()
                Exit Sub
            End If
            If Text_LOCK_DD.Text = "" Then
                Text_LOCK_DD.Focus()
                Exit Sub
            End If

            WK_KIKAN_TO = CInt(Text_LOCK_YY.Text) + Wareki_Sta_yy

            If DspYMDHMS.yymmddChkFuc(WK_KIKAN_TO, Text_LOCK_MM.Text, Text_LOCK_DD.Text, "Y") = False Then
                Text_LOCK_DD.Text = ""
                Text_LOCK_DD.Focus()
                Exit Sub
            End If


            ' Rebuilt as Western yyyymmdd so it can be compared with WK_Int2. For example,
            ' "20240331" < "20240401" passes; a lock date on or after the period start sends focus
            ' to the lock year.
            WK_Int1 = Format(CInt(WK_KIKAN_TO), "0000") & Format(CInt(Text_LOCK_MM.Text), "00") & Format(CInt(Text_LOCK_DD.Text), "00")

            If WK_Int1 < WK_Int2 Then
            Else
                Text_LOCK_YY.Focus()
                Exit Sub
            End If

        End If

        '■日割り計算区分を判定
        If CDbl(Text_HIWARIUMU.Text) = 0 Then
            ' Proration off: the calculation type and the fixed number of days must both be blank,
            ' as Text_HIWARIUMU_Leave leaves them.
            If Text_HIWARIKEISAN.Text <> "" Then
                Text_HIWARIUMU.Focus()
                Exit Sub
            End If

            If Text_HIWARIKOTEI.Text <> "" Then
                Text_HIWARIUMU.Focus()
                Exit Sub
            End If
        ElseIf CDbl(Text_HIWARIUMU.Text) = 1 Then

            ' Proration on with type 0 (fixed) requires 30 or 31 days; with any other type the
            ' fixed number of days must be blank.
            If Text_HIWARIKEISAN.Text = "0" Then    '固定
                If Text_HIWARIKOTEI.Text = "30" Or Text_HIWARIKOTEI.Text = "31" Then
                Else
                    Text_HIWARIKOTEI.Focus()
                    Exit Sub
                End If
            ElseIf Text_HIWARIKOTEI.Text <> "" Then
                Text_HIWARIKEISAN.Focus()
                Exit Sub
            End If
        End If

        '□書き込みフラグ判定
        If CDbl(Text_kaku.Text) = 1 Then
            ' Up_Md "1" (row loaded at read time) gives an UPDATE, and anything else gives an
            ' INSERT. Up_Md is set by Owner_tbl_read during Load, so it has a value before this
            ' runs.
            If CDbl(Up_Md) = 1 Then
                up_mode = 2
            Else
                up_mode = 1
            End If
        End If

        ' A confirm digit other than 1 leaves up_mode at "0", so nothing is written and focus
        ' stays on the confirm box.
        If CDbl(up_mode) = 0 Then
            Text_kaku.Focus()
            Exit Sub
        End If

        ' On a failed write, File_UP_Proc has already shown SYS999, and focus goes back to the
        ' first field.
        If File_UP_Proc() = False Then
            Text_Owner.Focus()
            Exit Sub
        End If

        ' Rereading after a successful write refreshes the boxes from the table and sets Up_Md to
        ' "1", so the next save is an update.
        Owner_tbl_read()

    End Sub

    ''' <summary>
    ''' Loads the owner row with key 1 into the boxes and sets Up_Md, or fills the defaults for a
    ''' new row when nothing is found. It runs at load time and after every successful save.
    ''' </summary>
    Private Sub Owner_tbl_read()

        Dim ArrIpt() As String
        Dim WkQRY As String
        Dim SR_Idx As Integer
        Dim WK_KEISAN As Integer
        Dim WK_LOCK As Integer
        '□select引数作成
        '  -- オーナー基本情報 マスタ Read処理

        WkQRY = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"
        WkQRY = WkQRY & " ORDER BY ＫＥＹ"

        ' The last element of the returned array is a status marker: "EOF" means no row and "ERR"
        ' means the read failed; both lead to the defaults branch below.
        ArrIpt = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, WkQRY, "オーナー基本情報", "")

        SR_Idx = ArrIpt.Length - 1

        ' Indices 1 to 14 are read in the same order as the columns listed after ＫＥＹ in
        ' File_UP_Proc's INSERT, from the owner name through to the fixed number of days.
        If (ArrIpt(SR_Idx) <> "EOF") And (ArrIpt(SR_Idx) <> "ERR") Then
            Up_Md = "1"
            Text_Owner.Text = ArrIpt(1)
            ' The stored 7-character postal code is split back into its 3-character and
            ' 4-character parts.
            Text_YUNO1.Text = Mid(Format(ArrIpt(2), ""), 1, 3)
            Text_YUNO2.Text = Mid(Format(ArrIpt(2), ""), 4, 4)
            Text_JYUSYO1.Text = ArrIpt(3)
            Text_JYUSYO2.Text = ArrIpt(4)
            Text_TEL.Text = ArrIpt(5)
            ' Business type 0 is shown with an empty label, because the input box itself only
            ' offers 1 and 2.
            Text_JIGYOKBN.Text = Format(CInt(ArrIpt(6)), "0")

            If ArrIpt(6) = 0 Then
                Labe_JIGYO.Text = ""
            End If

            If ArrIpt(6) = 1 Then
                Labe_JIGYO.Text = "個人"
            End If

            If ArrIpt(6) = 2 Then
                Labe_JIGYO.Text = "法人"
            End If

            ' The fiscal year is stored as a Western year and shown as an era year; for example,
            ' 2024 - 2000 gives 24.
            Text_NENDO.Text = CDbl(ArrIpt(7)) - Wareki_Sta_yy

            ' The start and end dates are stored as yyyymmdd. Subtracting the offset times 10000
            ' leaves era yymmdd; for example, 20240401 - 20000000 = 240401, shown as "24", "04",
            ' "01". WK_KEISAN holds the start date and WK_LOCK the end date.
            WK_KEISAN = CDbl(ArrIpt(8)) - Wareki_Sta_yy * 10000
            WK_LOCK = CDbl(ArrIpt(9)) - Wareki_Sta_yy * 10000

            Text_KIKAN_FRYY.Text = Mid(Format(WK_KEISAN, ""), 1, 2)
            Text_KIKAN_FRMM.Text = Mid(Format(WK_KEISAN, ""), 3, 2)
            Text_KIKAN_FRDD.Text = Mid(Format(WK_KEISAN, ""), 5, 2)
            Text_KIKAN_TOYY.Text = Mid(Format(WK_LOCK, ""), 1, 2)
            Text_KIKAN_TOMM.Text = Mid(Format(WK_LOCK, ""), 3, 2)
            Text_KIKAN_TODD.Text = Mid(Format(WK_LOCK, ""), 5, 2)

            ' The lock date is only split into parts when the lock flag is not 0; otherwise the
            ' three lock boxes show "00".
            Text_LOCK.Text = Format(CInt(ArrIpt(10)), "0")

            If ArrIpt(10) = 0 Then
                Label_LOCK.Text = "しない"
            End If

            If ArrIpt(10) = 1 Then
                Label_LOCK.Text = "する　"
            End If
            If ArrIpt(10) = 0 Then
                Text_LOCK_YY.Text = "00"
                Text_LOCK_MM.Text = "00"
                Text_LOCK_DD.Text = "00"
            Else
                Dim WK_HIZUKE As Integer

                ' Same yyyymmdd-to-era conversion as the period dates, applied to the stored lock
                ' date.
                WK_HIZUKE = CDbl(ArrIpt(11)) - Wareki_Sta_yy * 10000
                Text_LOCK_YY.Text = Mid(Format(WK_HIZUKE, ""), 1, 2)
                Text_LOCK_MM.Text = Mid(Format(WK_HIZUKE, ""), 3, 2)
                Text_LOCK_DD.Text = Mid(Format(WK_HIZUKE, ""), 5, 2)

            End If

            Text_HIWARIUMU.Text = Format(CInt(ArrIpt(12)), "0")

            If ArrIpt(12) = 0 Then
                Label_HIWARIUMU.Text = "無し"
            End If

            If ArrIpt(12) = 1 Then
                Label_HIWARIUMU.Text = "有り"
            End If

            If ArrIpt(12) = 0 Then
                Text_HIWARIKEISAN.Text = ""
                Label_HIWARIKEISAN.Text = ""
                Text_HIWARIKOTEI.Text = ""
            Else
                ' The calculation type and the fixed number of days are only shown when proration
                ' is not 0, matching what Text_HIWARIUMU_Leave clears.
                Text_HIWARIKEISAN.Text = Format(CInt(ArrIpt(13)), "0")

                If ArrIpt(13) = 0 Then
                    Label_HIWARIKEISAN.Text = "固定"
                End If

                If ArrIpt(13) = 1 Then
                    Label_HIWARIKEISAN.Text = "月末"
                End If
                Text_HIWARIKOTEI.Text = Format(CInt(ArrIpt(14)), "00")

            End If
            Text_kaku.Text = ""

        Else
            ' No row, or a failed read: Up_Md "0" makes the next save an INSERT, and the boxes get
            ' defaults. Those are the current era year as fiscal year, 1 January to 31 December of
            ' that year as the period, lock on with a lock date of 31 December of the previous
            ' year, and proration on, fixed at 30 days.
            Up_Md = "0"
            Text_Owner.Text = ""
            Text_YUNO1.Text = ""
            Text_YUNO2.Text = ""
            Text_JYUSYO1.Text = ""
            Text_JYUSYO2.Text = ""
            Text_TEL.Text = ""
            Text_JIGYOKBN.Text = 1
            Labe_JIGYO.Text = "個人"

            Text_NENDO.Text = Wk_Sys_yy
            Text_KIKAN_FRYY.Text = Wk_Sys_yy
            Text_KIKAN_FRMM.Text = "01"
            Text_KIKAN_FRDD.Text = "01"
            Text_KIKAN_TOYY.Text = Wk_Sys_yy
            Text_KIKAN_TOMM.Text = "12"
            Text_KIKAN_TODD.Text = "31"
            Text_LOCK.Text = "1"
            Label_LOCK.Text = "する　"
            ' The default lock date falls on the day before the default period start, which
            ' satisfies the lock-before-start rule in Text_kaku_Leave.
            Text_LOCK_YY.Text = Wk_Sys_yy - 1
            Text_LOCK_MM.Text = "12"
            Text_LOCK_DD.Text = "31"
            Text_HIWARIUMU.Text = "1"
            Label_HIWARIUMU.Text = "有り"
            Text_HIWARIKEISAN.Text = "0"
            Label_HIWARIKEISAN.Text = "固定"
            Text_HIWARIKOTEI.Text = "30"
            Text_kaku.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' Builds and runs one INSERT or UPDATE for the key-1 row from the box values, choosing by
    ''' up_mode. It returns True when the write succeeds or when up_mode is neither 1 nor 2, and
    ''' False after showing SYS999 when the database call reports failure. The caller must have
    ''' checked all fields first, because the era-to-Western conversions here call CInt on the boxes
    ''' directly.
    ''' </summary>
    Private Function File_UP_Proc()

        Dim WK_data, WK_HIZSni, WK_HIZUKE As String
        Dim WK_Int1 As Integer
        Dim S_Sql, WK_YUNO, WK_KIKAN_FR, WK_KIKAN_FRO, WK_KIKAN_From, WK_KIKAN_TO, WK_KIKAN_TOOO As String
        Dim WK_LOCK, WK_LOCKK, WK_INPUTLOCK As String
        Dim WK_HIWARIKEISAN, WK_HIWARIKOTEI As String
        Dim WK_JISEKIKBN As String
        Dim WK_Date As DateTime = DateTime.Now
        Dim WK_SDATE, WK_STIME As String


        S_Sql = ""
        WK_Int1 = 0
        WK_SDATE = ""
        WK_STIME = ""
        WK_KIKAN_FR = ""
        WK_KIKAN_FRO = ""
        WK_KIKAN_TO = ""
        WK_LOCK = ""
        WK_INPUTLOCK = ""
        WK_data = ""
        WK_HIZSni = ""
        WK_HIZUKE = ""


        ' Builds the 7-character postal code; both parts were zero-filled when their boxes were
        ' left.
        WK_YUNO = Text_YUNO1.Text & Text_YUNO2.Text

        ' The fiscal year is stored as a Western year only; the start and end dates are stored as
        ' yyyymmdd numbers, for example 20240401.
        WK_KIKAN_FR = CInt(Text_NENDO.Text) + Wareki_Sta_yy
        WK_KIKAN_FRO = CInt(Text_KIKAN_FRYY.Text) + Wareki_Sta_yy
        WK_KIKAN_From = Format(CInt(WK_KIKAN_FRO), "0000") & Format(CInt(Text_KIKAN_FRMM.Text), "00") & Format(CInt(Text_KIKAN_FRDD.Text), "00")
        WK_KIKAN_TO = CInt(Text_KIKAN_TOYY.Text) + Wareki_Sta_yy
        WK_KIKAN_TOOO = Format(CInt(WK_KIKAN_TO), "0000") & Format(CInt(Text_KIKAN_TOMM.Text), "00") & Format(CInt(Text_KIKAN_TODD.Text), "00")

        ' Lock off stores a lock date of "00000000"; Owner_tbl_read does not split that value,
        ' because it only reads the lock date when the flag is not 0.
        If Text_LOCK.Text = "0" Then
            WK_LOCK = "00000000"
        Else
            WK_LOCKK = CInt(Text_LOCK_YY.Text) + Wareki_Sta_yy
            WK_LOCK = Format(CInt(WK_LOCKK), "0000") & Format(CInt(Text_LOCK_MM.Text), "00") & Format(CInt(Text_LOCK_DD.Text), "00")
        End If
        ' Proration off forces type 0 and 0 days; with proration on, a blank fixed value (the
        ' month-end type) is stored as 0.
        If Text_HIWARIUMU.Text = "0" Then
            WK_HIWARIKEISAN = "0"
            WK_HIWARIKOTEI = 0
        Else
            WK_HIWARIKEISAN = Text_HIWARIKEISAN.Text
            WK_HIWARIKOTEI = Text_HIWARIKOTEI.Text
            If WK_HIWARIKOTEI = "" Then WK_HIWARIKOTEI = "0"
        End If

        'Update日付
        WK_HIZSni = Format(WK_Date.Year, "0000") & Format(WK_Date.Month, "00") & Format(WK_Date.Day, "00")
        'Update時間
        WK_HIZUKE = Format(WK_Date.Hour, "00") & Format(WK_Date.Minute, "00") & Format(WK_Date.Second, "00")

        ' Text values have single quotes doubled so they stay inside the SQL string literals;
        ' numeric fields are added as they are, so they rely on the checks already made in
        ' Text_kaku_Leave.
        If up_mode = 1 Then

            S_Sql = ""
            S_Sql = "INSERT INTO オーナー基本情報( "
            S_Sql = S_Sql & "ＫＥＹ,"
            S_Sql = S_Sql & "オーナー名,"
            S_Sql = S_Sql & "郵便番号,"
            S_Sql = S_Sql & "住所１,"
            S_Sql = S_Sql & "住所２,"
            S_Sql = S_Sql & "電話番号,"
            S_Sql = S_Sql & "事業区分,"
            S_Sql = S_Sql & "会計年度,"
            S_Sql = S_Sql & "会計期間FROM,"
            S_Sql = S_Sql & "会計期間TO,"
            S_Sql = S_Sql & "入力ロック,"
            S_Sql = S_Sql & "入力ロック日,"
            S_Sql = S_Sql & "日割り計算有無,"
            S_Sql = S_Sql & "日割り計算区分,"
            S_Sql = S_Sql & "日割り計算固定値,"
            S_Sql = S_Sql & "消費税,"
            S_Sql = S_Sql & "税計算,"
            S_Sql = S_Sql & "ＵＰＤ日付,"
            S_Sql = S_Sql & "ＵＰＤ時間) "
            S_Sql = S_Sql & "VALUES("
            ' The key is written as 000001, which the database reads as the number 1, the same key
            ' Owner_tbl_read selects and the UPDATE targets.
            S_Sql = S_Sql & "000001,"
            S_Sql = S_Sql & "'" & Replace(Text_Owner.Text, "'", "''") & "',"
            S_Sql = S_Sql & "'" & Replace(WK_YUNO, "'", "''") & "',"
            S_Sql = S_Sql & "'" & Replace(Text_JYUSYO1.Text, "'", "''") & "',"
            S_Sql = S_Sql & "'" & Replace(Text_JYUSYO2.Text, "'", "''") & "',"
            S_Sql = S_Sql & "'" & Replace(Text_TEL.Text, "'", "''") & "',"
            S_Sql = S_Sql & Text_JIGYOKBN.Text & ","
            S_Sql = S_Sql & WK_KIKAN_FR & ","
            S_Sql = S_Sql & WK_KIKAN_From & ","
            S_Sql = S_Sql & WK_KIKAN_TOOO & ","
            S_Sql = S_Sql & Text_LOCK.Text & ","
            S_Sql = S_Sql & WK_LOCK & ","
            S_Sql = S_Sql & Text_HIWARIUMU.Text & ","
            S_Sql = S_Sql & WK_HIWARIKEISAN & ","
            S_Sql = S_Sql & WK_HIWARIKOTEI & ","
            ' The 消費税 and 税計算 columns are always written as 2 and are never shown on this form.
            S_Sql = S_Sql & "2,"
            S_Sql = S_Sql & "2,"
            S_Sql = S_Sql & "'" & WK_HIZSni & "',"
            S_Sql = S_Sql & "'" & WK_HIZUKE & "')"

            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, S_Sql) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,登録されませんでした。(オーナー基本情報)")
                GoTo Err_Proc
            End If
        End If

        ' UPDATE of the key-1 row with the same values as the INSERT, plus a new update date and
        ' time.
        If CDbl(up_mode) = 2 Then   'Update  
            S_Sql = ""
            S_Sql = S_Sql & "UPDATE オーナー基本情報 SET "
            S_Sql = S_Sql & " オーナー名 = '" & Replace(Text_Owner.Text, "'", "''") & "', "
            S_Sql = S_Sql & " 郵便番号 = '" & Replace(WK_YUNO, "'", "''") & "', "
            S_Sql = S_Sql & " 住所１ = '" & Replace(Text_JYUSYO1.Text, "'", "''") & "', "
            S_Sql = S_Sql & " 住所２ = '" & Replace(Text_JYUSYO2.Text, "'", "''") & "', "
            S_Sql = S_Sql & " 電話番号 = '" & Replace(Text_TEL.Text, "'", "''") & "', "
            S_Sql = S_Sql & " 事業区分 = " & Text_JIGYOKBN.Text & ", "

            S_Sql = S_Sql & " 会計年度 = " & WK_KIKAN_FR & ", "
            S_Sql = S_Sql & " 会計期間FROM = " & WK_KIKAN_From & ", "
            S_Sql = S_Sql & " 会計期間TO = " & WK_KIKAN_TOOO & ", "
            S_Sql = S_Sql & " 入力ロック = " & Text_LOCK.Text & ", "
            S_Sql = S_Sql & " 入力ロック日 = " & WK_LOCK & ", "
            S_Sql = S_Sql & " 日割り計算有無 = " & Text_HIWARIUMU.Text & ", "
            S_Sql = S_Sql & " 日割り計算区分 = " & WK_HIWARIKEISAN & ", "
            S_Sql = S_Sql & " 日割り計算固定値 = " & WK_HIWARIKOTEI & ", "

            S_Sql = S_Sql & " 消費税 = 2, "
            S_Sql = S_Sql & " 税計算 = 2, "

            S_Sql = S_Sql & " ＵＰＤ日付 = " & WK_HIZSni & ", "
            S_Sql = S_Sql & " ＵＰＤ時間 = " & WK_HIZUKE & " "
            S_Sql = S_Sql & " WHERE "
            S_Sql = S_Sql & " ＫＥＹ = 1"

            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, S_Sql) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(オーナー基本情報)")
                GoTo Err_Proc
            End If
        End If

        ' Normal exit; Err_Proc is reached only by the GoTo after a failed database call.
        Return True
Err_Proc:
        Return False

    End Function

End Class
