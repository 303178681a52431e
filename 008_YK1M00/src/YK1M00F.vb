' Maintains the single row with ＫＥＹ 1 in the システムコントロール情報 table. That row holds six sets of era
' code, era name and year conversion value, three running numbers, a consumption tax rate and a
' rounding code. Load reads connection and era settings from the INI helper, quits the application
' if any is missing, then calls SysCon_Read to fill the screen and set Up_Md. Each text box's
' Enter handler reconfigures one of two shared input helpers, and its Leave handler fills
' defaults. Leaving the confirmation box turns its digit and Up_Md into up_mode, which
' File_UP_Proc maps to INSERT, UPDATE or DELETE before SysCon_Read reloads the screen.
Imports GarneNo

''' <summary>
''' Every database call in this form passes DB_KBN and DB_SET, which are read at load, and every SQL
''' statement it builds targets the row whose ＫＥＹ is 1.
''' </summary>
Public Class YK1M00F

    '----------------------------------------------------------------------------------------------------------
    ' 変　数　定　義
    '----------------------------------------------------------------------------------------------------------
    ' デバック用
    Dim SysErrRog As New GarneNo.ClassErrRog
    ' データベース用
    Dim Iniset As New GarneNo.ClassIni
    ' マスターファイル読み込み用
    Dim clsNomal As New GarneNo.ClassChraTxt
    ''' <summary>
    ''' One instance of each helper serves many boxes. Each Enter handler rebinds it with SetText
    ''' and sets its options again, because values set for the previous box stay on the same object.
    ''' MaxDecLen is set only for the tax rate box.
    ''' </summary>
    Dim clsNum As New GarneNo.ClassNumTxt
    Dim claComb As New GarneNo.ClassComboTxt

    ''' <summary>
    ''' MstRead returns a SELECT result as a string array, which SysCon_Read indexes by column
    ''' position. MstIO runs the INSERT, UPDATE and DELETE statements and reports success as a
    ''' Boolean.
    ''' </summary>
    Dim MstRead As New GarneNo.ClassDbIndxMSTRead
    Dim MltRead As New GarneNo.ClassDbIndxMltRade

    Dim MstIO As New GarneNo.ClassDbIndxMSTKou
    Dim MltIO As New GarneNo.ClassDbIndxMltKou
    ' 表示形式用
    Dim OrgFormat As New GarneNo.ClassFormat
    ''' <summary>
    ''' OrgMsgBox is used only when a write fails, always with code SYS999. DspYMDHMS supplies the
    ''' date and time text shown by the timer.
    ''' </summary>
    Dim OrgMsgBox As New GarneNo.ClassMsgBox
    Dim DspYMDHMS As New GarneNo.ClassDspDateTime
    Dim DspGridSet As New GarneNo.ClassOrgGridSet

    ''' <summary>
    ''' These are connection settings from the INI keys DB_CAT and DB_SET. Load exits the
    ''' application when either is empty, so every later database call can rely on both being set.
    ''' </summary>
    Dim DB_KBN As String
    Dim DB_SET As String
    Dim INI_FILE As String = "COMMON.INI"

    ''' <summary>
    ''' Together these form the window caption, e.g. "YK1M00[システムコントロール保守] ".
    ''' </summary>
    Dim PG_ID As String = "YK1M00"
    Dim PG_NAME As String = "システムコントロール保守"

    ''' <summary>
    ''' Set to 1 after SysCon_Read finds the record, and to 0 when the read reports EOF or ERR.
    ''' Text_kaku_Leave uses it to choose between insert and update, and it allows delete only when
    ''' it is 1.
    ''' </summary>
    Dim Up_Md As String
    ''' <summary>
    ''' Holds the action for File_UP_Proc: 0 none, 1 insert, 2 update, 3 delete. It is declared
    ''' String, so the integer assignments are stored as "0" to "3" and converted back when compared
    ''' with integers.
    ''' </summary>
    Dim up_mode As String

    ''' <summary>
    ''' The era name and its starting western year come from the INI file. Load combines them into
    ''' WK_Dsp_AREA, the prefix of the status bar clock.
    ''' </summary>
    Dim Wareki_NM As String
    Dim Wareki_Sta_yy As Integer
    Dim WK_Dsp_AREA As String

    ''' <summary>
    ''' Taken once when the form object is created. The era year in WK_Dsp_AREA is therefore
    ''' computed from this value and does not follow the clock while the form stays open.
    ''' </summary>
    Dim Sys_date As Date = Date.Now
    Dim Wk_Sys_yy As Integer
    Dim Kei_Seiyy As Integer
    ''' <summary>
    ''' Both switches are cleared on every key press and set to ON by the arrow keys in the form's
    ''' KeyDown handler.
    ''' </summary>
    Dim Key_Up_Sw As String
    Dim Key_Dwn_Sw As String

    ''' <summary>
    ''' With KeyPreview on, the form sees each key before the focused control. Enter and Down move
    ''' forward through the tab order, Up moves backward, and Shift reverses each direction. Enter,
    ''' Up and Down are ignored while Ctrl is held; Escape is not.
    ''' </summary>
    Private Sub KK1M01F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Reset first so each switch reflects only the current key press.
        Key_Up_Sw = ""
        Key_Dwn_Sw = ""

        'エンターキーを押されたとき
        If e.KeyCode = Keys.Enter AndAlso e.Control = False Then
            '次のコントロールにフォーカスを移す
            Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
        End If

        '下矢印キーを押されたとき
        If e.KeyCode = Keys.Down AndAlso e.Control = False Then
            '次のコントロールにフォーカスを移す
            Key_Dwn_Sw = "ON"
            ' The trailing arguments limit the move to tab stops, include controls inside nested
            ' containers, and wrap from the last control back to the first.
            Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
        End If

        If e.KeyCode = Keys.Up AndAlso e.Control = False Then
            '前のコントロールにフォーカスを移す
            Key_Up_Sw = "ON"
            ' Passing e.Shift as the direction makes plain Up go backward and Shift+Up go forward.
            Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
        End If

        ' Escape exits the whole application at once, without prompting and without saving what is
        ' on screen.
        If e.KeyCode = Keys.Escape Then
            ' 終了処理
            Application.Exit()
        End If

    End Sub


    ''' <summary>
    ''' "Enter"キーにてフォーカスの移動を行うためのサブルーチン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub YK1M00F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is already handled in KeyDown as a focus move. Marking its character handled keeps
        ' the text boxes from also receiving it as input.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each INI value is required. An empty one quits the application, and Exit Sub keeps the rest
    ''' of Load, including the first read of the record, from running.
    ''' </summary>
    Private Sub YK1M00F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Needed so the form-level KeyDown and KeyPress handlers see keys typed into the text
        ' boxes.
        KeyPreview = True

        ' データベースの接続先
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
        ' Val yields 0 for an empty or non-numeric setting, so the zero check below also catches a
        ' missing or malformed start year.
        Wareki_Sta_yy = CInt(Val(Iniset.ComminiRard("Wareki_Sta_yy")))
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If
        ' Example: a Sys_date in 2024 with a start year of 2019 gives 5, which is formatted as
        ' "05" and prefixed with the era name. WK_Dsp_AREA is a String, so the difference is first
        ' stored as text, and CInt turns it back into a number for Format.
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")

        Me.Text = PG_ID & "[" & PG_NAME & "] "

        ' システム共通制御情報の読込み
        SysCon_Read()

    End Sub

    ''' <summary>
    ''' Each tick rewrites the status bar with three parts: the era prefix built at load,
    ''' DspDateTimeFuc's result from its fifth character on, and five trailing spaces. A length of
    ''' 100 in Mid just takes the rest of the text.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc(), 5, 100) & Space(5)
    End Sub

    '=========================================================================================================
    '  　　　　［和暦区分］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_Kbn1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kbn1.Enter
        ' clsNomal is rebound to this box with a one-character limit. Labe_Memo is cleared here
        ' because only the rounding and confirmation boxes show help text.
        With clsNomal
            .SetText(Text_Kbn1)
            .MaxLen = 1
            .UseSetFocus = True
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_Kbn1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kbn1.Leave
        ' Each era code box, sets 1 to 5 and Sys alike, passes its text through StrZenHanFunc with
        ' argument 1 on leaving. What File_UP_Proc later quotes into SQL is that converted text.
        Text_Kbn1.Text = OrgFormat.StrZenHanFunc(Text_Kbn1.Text, 1)
    End Sub
    '=========================================================================================================
    '  　　　　［和暦］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_KbnNm1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnNm1.Enter
        ' Era name boxes allow two characters. Their Leave handlers are empty, so their text is
        ' saved exactly as typed apart from quote doubling.
        With clsNomal
            .SetText(Text_KbnNm1)
            .MaxLen = 2
            .UseSetFocus = True
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_KbnNm1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnNm1.Leave
    End Sub
    '=========================================================================================================
    '  　　　　［西暦変換最」項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_HnYY1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HnYY1.Enter
        ' Conversion value boxes accept up to four digits with no comma, decimals or minus sign.
        ' SysCon_Read displays stored values padded to four digits.
        With clsNum
            .SetText(Text_HnYY1)
            .Comma = False
            .MaxLen = 4
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_HnYY1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HnYY1.Leave
        ' A box left empty becomes "0000", which File_UP_Proc's CDbl turns into 0.
        If Text_HnYY1.Text = "" Then
            Text_HnYY1.Text = "0000"
            Exit Sub
        End If
    End Sub
    '=========================================================================================================
    '  　　　　［和暦区分］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_Kbn2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kbn2.Enter
        ' Same one-character setup as Text_Kbn1. The five numbered sets are handled identically
        ' field by field.
        With clsNomal
            .SetText(Text_Kbn2)
            .MaxLen = 1
            .UseSetFocus = True
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_Kbn2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kbn2.Leave
        Text_Kbn2.Text = OrgFormat.StrZenHanFunc(Text_Kbn2.Text, 1)
    End Sub
    '=========================================================================================================
    '  　　　　［和暦］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_KbnNm2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnNm2.Enter
        With clsNomal
            .SetText(Text_KbnNm2)
            .MaxLen = 2
            .UseSetFocus = True
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_KbnNm2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnNm2.Leave
    End Sub
    '=========================================================================================================
    '  　　　　［西暦変換最」項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_HnYY2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HnYY2.Enter
        With clsNum
            .SetText(Text_HnYY2)
            .Comma = False
            .MaxLen = 4
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_HnYY2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HnYY2.Leave
        ' Same default as the first set: an empty value becomes "0000" and is saved as 0.
        If Text_HnYY2.Text = "" Then
            Text_HnYY2.Text = "0000"
            Exit Sub
        End If
    End Sub
    '=========================================================================================================
    '  　　　　［和暦区分］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_Kbn3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kbn3.Enter
        With clsNomal
            .SetText(Text_Kbn3)
            .MaxLen = 1
            .UseSetFocus = True
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_Kbn3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kbn3.Leave
        Text_Kbn3.Text = OrgFormat.StrZenHanFunc(Text_Kbn3.Text, 1)
    End Sub
    '=========================================================================================================
    '  　　　　［和暦］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_KbnNm3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnNm3.Enter
        With clsNomal
            .SetText(Text_KbnNm3)
            .MaxLen = 2
            .UseSetFocus = True
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_KbnNm3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnNm3.Leave
    End Sub
    '=========================================================================================================
    '  　　　　［西暦変換最」項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_HnYY3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HnYY3.Enter
        With clsNum
            .SetText(Text_HnYY3)
            .Comma = False
            .MaxLen = 4
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_HnYY3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HnYY3.Leave
        If Text_HnYY3.Text = "" Then
            Text_HnYY3.Text = "0000"
            Exit Sub
        End If
    End Sub
    '=========================================================================================================
    '  　　　　［和暦区分］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_Kbn4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kbn4.Enter
        With clsNomal
            .SetText(Text_Kbn4)
            .MaxLen = 1
            .UseSetFocus = True
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_Kbn4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kbn4.Leave
        Text_Kbn4.Text = OrgFormat.StrZenHanFunc(Text_Kbn4.Text, 1)
    End Sub
    '=========================================================================================================
    '  　　　　［和暦］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_KbnNm4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnNm4.Enter
        With clsNomal
            .SetText(Text_KbnNm4)
            .MaxLen = 2
            .UseSetFocus = True
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_KbnNm4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnNm4.Leave
    End Sub
    '=========================================================================================================
    '  　　　　［西暦変換最」項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_HnYY4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HnYY4.Enter
        With clsNum
            .SetText(Text_HnYY4)
            .Comma = False
            .MaxLen = 4
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_HnYY4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HnYY4.Leave
        If Text_HnYY4.Text = "" Then
            Text_HnYY4.Text = "0000"
            Exit Sub
        End If
    End Sub
    '=========================================================================================================
    '  　　　　［和暦区分］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_Kbn5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kbn5.Enter
        With clsNomal
            .SetText(Text_Kbn5)
            .MaxLen = 1
            .UseSetFocus = True
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_Kbn5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kbn5.Leave
        Text_Kbn5.Text = OrgFormat.StrZenHanFunc(Text_Kbn5.Text, 1)
    End Sub
    '=========================================================================================================
    '  　　　　［和暦］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_KbnNm5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnNm5.Enter
        With clsNomal
            .SetText(Text_KbnNm5)
            .MaxLen = 2
            .UseSetFocus = True
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_KbnNm5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnNm5.Leave
    End Sub
    '=========================================================================================================
    '  　　　　［西暦変換最」項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_HnYY5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HnYY5.Enter
        With clsNum
            .SetText(Text_HnYY5)
            .Comma = False
            .MaxLen = 4
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_HnYY5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HnYY5.Leave
        If Text_HnYY5.Text = "" Then
            Text_HnYY5.Text = "0000"
            Exit Sub
        End If
    End Sub
    '=========================================================================================================
    '  　　　　［和暦区分］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_KbnSys_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnSys.Enter
        ' The Sys set is the only era set that Text_kaku_Leave requires to be filled before
        ' saving; sets 1 to 5 may stay empty.
        With clsNomal
            .SetText(Text_KbnSys)
            .MaxLen = 1
            .UseSetFocus = True
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_KbnSys_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnSys.Leave
        Text_KbnSys.Text = OrgFormat.StrZenHanFunc(Text_KbnSys.Text, 1)
    End Sub
    '=========================================================================================================
    '  　　　　［和暦］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_KbnNmSys_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnNmSys.Enter
        With clsNomal
            .SetText(Text_KbnNmSys)
            .MaxLen = 2
            .UseSetFocus = True
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_KbnNmSys_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KbnNmSys.Leave
    End Sub
    '=========================================================================================================
    '  　　　　［西暦変換最」項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_HnYYSys_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HnYYSys.Enter
        With clsNum
            .SetText(Text_HnYYSys)
            .Comma = False
            .MaxLen = 4
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_HnYYSys_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_HnYYSys.Leave
        ' Text_kaku_Leave refuses to save while this box is empty. Leaving it empty here fills
        ' "0000", which passes that check.
        If Text_HnYYSys.Text = "" Then
            Text_HnYYSys.Text = "0000"
            Exit Sub
        End If
    End Sub
    '=========================================================================================================
    '  　　　　［賃貸契約№］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_No1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_No1.Enter
        ' Running-number boxes allow eight digits, matching the eight-digit padding SysCon_Read
        ' applies, e.g. 123 shows as "00000123".
        With clsNum
            .SetText(Text_No1)
            .Comma = False
            .MaxLen = 8
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_No1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_No1.Leave
        ' An empty contract number defaults to 0, while the other two numbers default to 1.
        ' File_UP_Proc converts all three with CDbl without its own empty check and relies on
        ' Text_kaku_Leave to block empty values.
        If Text_No1.Text = "" Then
            Text_No1.Text = "0"
        End If

    End Sub
    '=========================================================================================================
    '  　　　　［入金予定№］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_No2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_No2.Enter
        With clsNum
            .SetText(Text_No2)
            .Comma = False
            .MaxLen = 8
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_No2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_No2.Leave
        If Text_No2.Text = "" Then
            Text_No2.Text = "1"
        End If

    End Sub
    '=========================================================================================================
    '  　　　　［家賃収入№］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_No3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_No3.Enter
        With clsNum
            .SetText(Text_No3)
            .Comma = False
            .MaxLen = 8
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_No3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_No3.Leave
        If Text_No3.Text = "" Then
            Text_No3.Text = "1"
        End If

    End Sub
    '=========================================================================================================
    '  　　　　［消費税税率］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_Zeiritu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Zeiritu.Enter
        ' This is the only box with decimals enabled: MaxLen 5 and up to three decimal places,
        ' which matches the "0.000" format SysCon_Read uses.
        With clsNum
            .SetText(Text_Zeiritu)
            .Comma = False
            .MaxLen = 5
            .UseDec = True
            .MaxDecLen = 3
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = ""
    End Sub

    Private Sub Text_Zeiritu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Zeiritu.Leave
        ' An empty rate becomes "0.000". File_UP_Proc sends Val of the text, so "0.000" is written
        ' as 0 and "0.100" as 0.1.
        If Text_Zeiritu.Text = "" Then
            Text_Zeiritu.Text = "0.000"
        End If

    End Sub
    '=========================================================================================================
    '  　　　　［消費税端数区分］項目にて行う処理　
    '=========================================================================================================
    Private Sub Text_Hasu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Hasu.Enter
        With clsNum
            .SetText(Text_Hasu)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        ' The help line lists the only three codes the Leave handler accepts: 0 truncates, 5
        ' rounds half up, 9 rounds up.
        Labe_Memo.Text = "０：切捨て　　５：四捨五入　　９：切上げ"
    End Sub

    Private Sub Text_Hasu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Hasu.Leave
        ' An empty box counts as 0, so leaving it blank always passes the check below.
        If Text_Hasu.Text = "" Then
            Text_Hasu.Text = "0"
        End If
        ' The empty Then branch accepts the three valid codes. Any other digit sends focus
        ' straight back to this box.
        If Text_Hasu.Text = "0" Or Text_Hasu.Text = "5" Or Text_Hasu.Text = "9" Then
        Else
            Text_Hasu.Focus()
            Exit Sub
        End If
    End Sub

   '  確認　項目------------------------------------------------------------------------------------------
    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        ' Takes a single digit: 1 registers or changes, 9 deletes. The box is cleared on every
        ' entry, so a digit left from an earlier visit cannot trigger a save.
        With clsNum
            .SetText(Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：登録、変更　　　　９＋Ｅｎｔｅｒ：削除"
        Text_kaku.Text = ""
    End Sub

    Private Sub text_kaku_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_kaku.KeyDown

    End Sub

    Private Sub Text_kaku_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Leave

        ' Reset before any check so that an early exit carries no action over from a previous
        ' attempt.
        up_mode = 0

        ' Leaving the box empty, for example by tabbing past it, does nothing.
        If Text_kaku.Text = "" Then
            Exit Sub
        End If
        ' Required fields are checked in this order, and focus goes to the first empty one: the
        ' three running numbers, then the Sys era code, name and conversion value.
        If Text_No1.Text = "" Then
            Text_No1.Focus()
            Exit Sub
        End If
        If Text_No2.Text = "" Then
            Text_No2.Focus()
            Exit Sub
        End If
        If Text_No3.Text = "" Then
            Text_No3.Focus()
            Exit Sub
        End If
        If Text_KbnSys.Text = "" Then
            Text_KbnSys.Focus()
            Exit Sub
        End If
        If Text_KbnNmSys.Text = "" Then
            Text_KbnNmSys.Focus()
            Exit Sub
        End If
        If Text_HnYYSys.Text = "" Then
            Text_HnYYSys.Focus()
            Exit Sub
        End If

        ' The digit and Up_Md map as follows: 1 with Up_Md 1 (record loaded) updates, 1 otherwise
        ' inserts, and 9 with Up_Md 1 deletes. A 9 with no record, or any other digit, leaves
        ' up_mode at 0 and focus returns here. The text is compared with integers, so "1" and "9"
        ' are converted to numbers first.
        If Text_kaku.Text = 1 Then
            If Up_Md = 1 Then
                up_mode = 2
            Else
                up_mode = 1
            End If
        Else
            If Text_kaku.Text = 9 Then
                If Up_Md = 1 Then
                    up_mode = 3
                End If
            End If
        End If

        If up_mode = 0 Then
            Text_kaku.Focus()
            Exit Sub
        End If

        ' On failure File_UP_Proc has already shown a message. Focus goes to the first era code,
        ' and the screen keeps the typed values instead of being reloaded.
        If File_UP_Proc() = False Then
            Text_Kbn1.Focus()
            Exit Sub
        End If

        ' Reloading after success refreshes Up_Md, so a second 1 right after an insert becomes an
        ' update. After a delete, a read that reports EOF blanks the fields and sets Up_Md to 0.
        SysCon_Read()

    End Sub

    '----------------------------------------------------------------------------------------------------------
    ' システム共通制御情報の取得　（ＳＹＳ＿ＣＯＭ＿ＣＯＮ：ＫＥＹ = 0001）
    '----------------------------------------------------------------------------------------------------------
    Private Sub SysCon_Read()

        ' Clearing the confirmation digit first means every reload, including the one after a
        ' save, needs a new 1 or 9 before anything is written.
        Text_kaku.Text = ""

        ' 画面の初期化
        Dim SysConArea() As String
        Dim i As Integer
        Dim WK_SQL As String
        ' Reads the same ＫＥＹ 1 row that every statement in File_UP_Proc addresses.
        WK_SQL = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"
        WK_SQL = WK_SQL & " ORDER BY ＫＥＹ"

        ' The result is a string array whose last element is checked for the EOF and ERR markers.
        ' Columns are then read by position starting at index 1; index 0 is not used here.
        SysConArea = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, WK_SQL, "システムコントロール情報", "")
        ' i points at the last element, where the markers would appear.
        i = SysConArea.Length - 1
        If SysConArea(i) <> "EOF" And SysConArea(i) <> "ERR" Then
            Up_Md = 1
            ' The positions read here follow the column list of File_UP_Proc's INSERT after ＫＥＹ.
            ' That is three per era set, then the three numbers, the rate and the rounding code.
            Text_Kbn1.Text = SysConArea(1)
            Text_KbnNm1.Text = SysConArea(2)
            ' Years are zero-padded to four digits, e.g. 25 becomes "0025". CInt raises an error
            ' if the stored value is not numeric.
            Text_HnYY1.Text = Format(CInt(SysConArea(3)), "0000")
            Text_Kbn2.Text = SysConArea(4)
            Text_KbnNm2.Text = SysConArea(5)
            Text_HnYY2.Text = Format(CInt(SysConArea(6)), "0000")
            Text_Kbn3.Text = SysConArea(7)
            Text_KbnNm3.Text = SysConArea(8)
            Text_HnYY3.Text = Format(CInt(SysConArea(9)), "0000")
            Text_Kbn4.Text = SysConArea(10)
            Text_KbnNm4.Text = SysConArea(11)
            Text_HnYY4.Text = Format(CInt(SysConArea(12)), "0000")
            Text_Kbn5.Text = SysConArea(13)
            Text_KbnNm5.Text = SysConArea(14)
            Text_HnYY5.Text = Format(CInt(SysConArea(15)), "0000")
            Text_KbnSys.Text = SysConArea(16)
            Text_KbnNmSys.Text = SysConArea(17)
            Text_HnYYSys.Text = Format(CInt(SysConArea(18)), "0000")
            ' Numbers are padded to eight digits, e.g. 123 becomes "00000123".
            Text_No1.Text = Format(CInt(SysConArea(19)), "00000000")
            Text_No2.Text = Format(CInt(SysConArea(20)), "00000000")
            Text_No3.Text = Format(CInt(SysConArea(21)), "00000000")
            ' The rate keeps three decimals, e.g. 0.1 becomes "0.100".
            Text_Zeiritu.Text = Format(CDbl(SysConArea(22)), "0.000")
            Text_Hasu.Text = Format(CInt(SysConArea(23)), "0")

        Else
            ' No record or an error marker: Up_Md 0 means a 1 in the confirmation box will INSERT.
            ' Every box is emptied rather than given defaults.
            Up_Md = 0
            Text_Kbn1.Text = ""
            Text_KbnNm1.Text = ""
            Text_HnYY1.Text = ""
            Text_Kbn2.Text = ""
            Text_KbnNm2.Text = ""
            Text_HnYY2.Text = ""
            Text_Kbn3.Text = ""
            Text_KbnNm3.Text = ""
            Text_HnYY3.Text = ""
            Text_Kbn4.Text = ""
            Text_KbnNm4.Text = ""
            Text_HnYY4.Text = ""
            Text_Kbn5.Text = ""
            Text_KbnNm5.Text = ""
            Text_HnYY5.Text = ""
            Text_KbnSys.Text = ""
            Text_KbnNmSys.Text = ""
            Text_HnYYSys.Text = ""
            Text_No1.Text = ""
            Text_No2.Text = ""
            Text_No3.Text = ""
            Text_Zeiritu.Text = ""
            Text_Hasu.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Builds one SQL statement for up_mode 1, 2 or 3 and runs it through MstIO. Returns True on
    ''' success or when up_mode matches none of them, and False after showing a SYS999 message when
    ''' the helper reports failure. No return type is declared, so the Boolean comes back as Object
    ''' and the caller compares it with False.
    ''' </summary>
    Private Function File_UP_Proc()
        Dim WK_SQL As String = ""
        Dim i As Integer
        ' Year and number work variables are Strings, so CDbl's result is turned back into text
        ' without leading zeros. For example, "0025" becomes "25" and "00000123" becomes "123",
        ' which then go into the SQL as bare numeric literals.
        Dim WK_Hnyy1 As String
        Dim WK_Hnyy2 As String
        Dim WK_Hnyy3 As String
        Dim WK_Hnyy4 As String
        Dim WK_Hnyy5 As String
        Dim WK_HnyySys As String

        Dim WK_No1 As String
        Dim WK_No2 As String
        Dim WK_No3 As String

        i = 0

        ' Empty years become 0 here, since SysCon_Read leaves the boxes empty when no record
        ' exists and a box that never gained and lost focus keeps that empty text.
        If Text_HnYY1.Text = "" Then
            WK_Hnyy1 = 0
        Else
            WK_Hnyy1 = CDbl(Text_HnYY1.Text)
        End If
        If Text_HnYY2.Text = "" Then
            WK_Hnyy2 = 0
        Else
            WK_Hnyy2 = CDbl(Text_HnYY2.Text)
        End If
        If Text_HnYY3.Text = "" Then
            WK_Hnyy3 = 0
        Else
            WK_Hnyy3 = CDbl(Text_HnYY3.Text)
        End If
        If Text_HnYY4.Text = "" Then
            WK_Hnyy4 = 0
        Else
            WK_Hnyy4 = CDbl(Text_HnYY4.Text)
        End If
        If Text_HnYY5.Text = "" Then
            WK_Hnyy5 = 0
        Else
            WK_Hnyy5 = CDbl(Text_HnYY5.Text)
        End If
        If Text_HnYYSys.Text = "" Then
            WK_HnyySys = 0
        Else
            WK_HnyySys = CDbl(Text_HnYYSys.Text)
        End If

        ' There is no empty check here: Text_kaku_Leave only calls this function once all three
        ' numbers are filled.
        WK_No1 = CDbl(Text_No1.Text)
        WK_No2 = CDbl(Text_No2.Text)
        WK_No3 = CDbl(Text_No3.Text)


        If up_mode = 1 Then
            WK_SQL = ""
            ' INSERT lists its columns explicitly. Text columns are quoted and numeric ones are
            ' concatenated bare.
            WK_SQL = "INSERT INTO システムコントロール情報( "
            WK_SQL = WK_SQL & "ＫＥＹ,"
            WK_SQL = WK_SQL & "和暦区分１,"
            WK_SQL = WK_SQL & "和暦１,"
            WK_SQL = WK_SQL & "西暦変換値１,"
            WK_SQL = WK_SQL & "和暦区分２,"
            WK_SQL = WK_SQL & "和暦２,"
            WK_SQL = WK_SQL & "西暦変換値２,"
            WK_SQL = WK_SQL & "和暦区分３,"
            WK_SQL = WK_SQL & "和暦３,"
            WK_SQL = WK_SQL & "西暦変換値３,"
            WK_SQL = WK_SQL & "和暦区分４,"
            WK_SQL = WK_SQL & "和暦４,"
            WK_SQL = WK_SQL & "西暦変換値４,"
            WK_SQL = WK_SQL & "和暦区分５,"
            WK_SQL = WK_SQL & "和暦５,"
            WK_SQL = WK_SQL & "西暦変換値５,"
            WK_SQL = WK_SQL & "和暦区分,"
            WK_SQL = WK_SQL & "和暦,"
            WK_SQL = WK_SQL & "西暦変換値,"
            WK_SQL = WK_SQL & "賃貸契約№,"
            WK_SQL = WK_SQL & "入金予定№,"
            WK_SQL = WK_SQL & "家賃収入№,"
            WK_SQL = WK_SQL & "消費税税率,"
            WK_SQL = WK_SQL & "消費税端数区分) "

            WK_SQL = WK_SQL & "VALUES("
            ' "000001" is a numeric literal, so the new row gets ＫＥＹ 1, the same key that
            ' SysCon_Read, UPDATE and DELETE use.
            WK_SQL = WK_SQL & "000001" & ","
            ' Single quotes in each text value are doubled so that a typed quote stays inside the
            ' SQL string literal.
            WK_SQL = WK_SQL & "'" & Replace(Text_Kbn1.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "'" & Replace(Text_KbnNm1.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & WK_Hnyy1 & ","
            WK_SQL = WK_SQL & "'" & Replace(Text_Kbn2.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "'" & Replace(Text_KbnNm2.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & WK_Hnyy2 & ","
            WK_SQL = WK_SQL & "'" & Replace(Text_Kbn3.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "'" & Replace(Text_KbnNm3.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & WK_Hnyy3 & ","
            WK_SQL = WK_SQL & "'" & Replace(Text_Kbn4.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "'" & Replace(Text_KbnNm4.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & WK_Hnyy4 & ","
            WK_SQL = WK_SQL & "'" & Replace(Text_Kbn5.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "'" & Replace(Text_KbnNm5.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & WK_Hnyy5 & ","
            WK_SQL = WK_SQL & "'" & Replace(Text_KbnSys.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "'" & Replace(Text_KbnNmSys.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & WK_HnyySys & ","
            WK_SQL = WK_SQL & WK_No1 & ","
            WK_SQL = WK_SQL & WK_No2 & ","
            WK_SQL = WK_SQL & WK_No3 & ","
            ' Val gives 0 for empty text, so the rate and rounding code always produce a number,
            ' e.g. "8.000" is written as 8.
            WK_SQL = WK_SQL & Val(Text_Zeiritu.Text) & ","
            WK_SQL = WK_SQL & Val(Text_Hasu.Text) & ")"

            ' A False result shows the message and jumps to FL_JP_ERR, so the function returns
            ' False and the on-screen values stay as typed.
            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, WK_SQL) = False Then
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,登録されませんでした。(システムコントロール情報)")
                GoTo FL_JP_ERR
            End If
        End If

        ' UPDATE rewrites every column except ＫＥＹ for the row with ＫＥＹ 1. It is chosen only when
        ' SysCon_Read found that row.
        If up_mode = 2 Then
            WK_SQL = ""
            WK_SQL = WK_SQL & "UPDATE システムコントロール情報 SET "
            WK_SQL = WK_SQL & "和暦区分１ = '" & Replace(Text_Kbn1.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "和暦１ = '" & Replace(Text_KbnNm1.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "西暦変換値１ = " & WK_Hnyy1 & ","
            WK_SQL = WK_SQL & "和暦区分２ = '" & Replace(Text_Kbn2.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "和暦２ = '" & Replace(Text_KbnNm2.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "西暦変換値２ = " & WK_Hnyy2 & ","
            WK_SQL = WK_SQL & "和暦区分３ = '" & Replace(Text_Kbn3.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "和暦３ = '" & Replace(Text_KbnNm3.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "西暦変換値３ = " & WK_Hnyy3 & ","
            WK_SQL = WK_SQL & "和暦区分４ =  '" & Replace(Text_Kbn4.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "和暦４ = '" & Replace(Text_KbnNm4.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "西暦変換値４ =" & WK_Hnyy4 & ","
            WK_SQL = WK_SQL & "和暦区分５ = '" & Replace(Text_Kbn5.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "和暦５ = '" & Replace(Text_KbnNm5.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "西暦変換値５ = " & WK_Hnyy5 & ","
            WK_SQL = WK_SQL & "和暦区分 = '" & Replace(Text_KbnSys.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "和暦 = '" & Replace(Text_KbnNmSys.Text, "'", "''") & "',"
            WK_SQL = WK_SQL & "西暦変換値 = " & WK_HnyySys & ","
            WK_SQL = WK_SQL & "賃貸契約№ = " & WK_No1 & ","
            WK_SQL = WK_SQL & "入金予定№ = " & WK_No2 & ","
            WK_SQL = WK_SQL & "家賃収入№ = " & WK_No3 & ","
            WK_SQL = WK_SQL & "消費税税率 = " & Val(Text_Zeiritu.Text) & ","
            WK_SQL = WK_SQL & "消費税端数区分 = " & Val(Text_Hasu.Text) & " "

            WK_SQL = WK_SQL & " WHERE "
            WK_SQL = WK_SQL & " ＫＥＹ = 1"

            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, WK_SQL) = False Then
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
                GoTo FL_JP_ERR
            End If
        End If

        ' DELETE needs no field values, but the conversions above still run first, so the number
        ' boxes must still hold numbers.
        If up_mode = 3 Then
            WK_SQL = ""
            WK_SQL = WK_SQL & "DELETE FROM システムコントロール情報 "

            WK_SQL = WK_SQL & " WHERE "
            WK_SQL = WK_SQL & " ＫＥＹ = 1"

            If MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, WK_SQL) = False Then
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
                GoTo FL_JP_ERR
            End If
        End If

        ' Reached after at most one statement has run successfully, and also when up_mode is none
        ' of 1 to 3.
        Return True

' Reached only through GoTo after a failed write.
FL_JP_ERR:
        Return False

    End Function

End Class
